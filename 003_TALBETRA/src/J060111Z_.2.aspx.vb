' Shows one JISY07011 row and saves it back. The row is selected by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ with DIV 04, and it fills nine month rows of text boxes plus six total boxes.
' Page_Load rebuilds the fields from the session Param_Struct on every request, sets the controls
' up on the first request only, and loads data through Data_Set, Sql_Select_Set and Gamen_Set. On
' 登録ボタン, Data_Update, the ClsKousin recalculation and a re-read all share one connection and one
' transaction, which commits only if every step succeeds. The UPDCHK column works as a version
' stamp: gupdchk(1), held in Session("UpdChk"), is the stamp that was read, and gupdchk(0) is the
' new stamp written. 戻るボタン_Click either recalculates through ClsJan or deletes the unsaved row,
' then redirects to the menu.
Imports System.Data
Imports System.Data.Odbc
Imports System.Threading
Public Class J060111Z画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copied from the session parameters on each request. It is used only as the user id in the
    ''' error log lines and in the two Log_Put calls.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Goes into every WHERE clause as the numeric TCD value. It is shown with the "00" format, so
    ''' 5 displays as "05".
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Goes into every WHERE clause as the numeric HCD value. The select and the update also
    ''' require HCD between 300 and 887, so a value outside that range matches no row.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' In the shown code this value feeds only the yyyyMM part of gchkkey.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Put into the SQL as a quoted string through VB's default Date-to-String conversion, so the
    ''' NENDO literal follows that conversion's format. Its yyyy part also names the PDF in
    ''' 仕様ボタン_Click.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Feeds only gchkkey here. The SQL on this page uses the literal DIV = 04 rather than this
    ''' value.
    ''' </summary>
    Dim gdiv As Integer
    ''' <summary>
    ''' Redirect target for 戻るボタン_Click. An empty value sends the user to JMENU1.aspx instead.
    ''' </summary>
    Dim gmenu As String
    '--- 医療分
    Dim gikbn1 As Integer, gikbn2 As Integer, gikbn3 As Integer
    '--- 後期分
    Dim gskbn1 As String, gskbn2 As String, gskbn3 As String
    '--- 更新チェック用
    Dim gchkkey As String
    '--- 更新チェック用(工程表)
    Dim gupdchk() As String = New String(8) {}

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the object stored under Session("Param"). gLock is read straight
    ''' from it rather than copied into a field.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs on every request, postbacks included. The page object is new each time, so every g
    ''' field must be reloaded from the session before any handler runs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing Param entry is treated as an expired login. Response.Redirect with one
        ' argument ends the response, so the field copies below are not reached in that case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' From here on, every key the SQL uses comes from this session object, not from
            ' anything posted by the browser.
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If

        '--- パラメータ取得
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        '--- 医療分
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        '--- 後期分
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        '--- 更新チェック用
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' On a postback this brings back the array that Gamen_Set or a save stored. Its element 1
        ' is the UPDCHK value the update's WHERE clause expects. Without a session entry, the
        ' empty nine-element array declared above stays in place.
        If Session("UpdChk") IsNot Nothing Then
            ' The cast gives this page the stored array itself. Any later writes to gupdchk are
            ' therefore followed by an explicit Session("UpdChk") assignment wherever the new
            ' state must persist.
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' The control setup and the data load happen only on the first request. The read-only
        ' flags, focus attributes, labels and the confirm script are kept on postbacks through
        ' view state, so they are not rebuilt then.
        If Not IsPostBack Then
            '--- 使用変数初期化
            '---コントロールイベント
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' With gLock = 1 the page is view-only: nothing can be saved, leaving asks no
            ' question, and 戻るボタン_Click redirects before the recalculation and delete logic.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '--- 非表示項目
            NENDO.Visible = False


            '--- プロパティセット
            '----- 入力項目
            J204001.ReadOnly = True
            ' Every data box is read-only, so the values a save writes back are the ones Gamen_Set
            ' placed there. A read-only TextBox keeps its Text in view state and ignores posted
            ' text.
            J204401.ReadOnly = True
            J204101.ReadOnly = True
            J204501.ReadOnly = True
            J234101.ReadOnly = True
            J234501.ReadOnly = True
            J200101.ReadOnly = True
            ' The J2001xx boxes are hidden as well as read-only. Their text still drives the 割合区分
            ' labels in Gamen_Set and is written back by Sql_Update_Set_01. Being hidden also
            ' keeps them out of the focus loop below.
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

            ' Six single-value boxes that sit outside the nine month rows. They are selected,
            ' shown and updated with the same thousands-separated format as the monthly amounts.
            J2201.ReadOnly = True
            J2205.ReadOnly = True
            J2501.ReadOnly = True
            J2505.ReadOnly = True
            J2801.ReadOnly = True
            J2805.ReadOnly = True

            '----- テキストボックス選択
            Text001.Attributes.Add("onfocus", "this.select();")
            ' Selects the box's whole content when it gains focus. The same attribute is added to
            ' every data box and to Text001 and Text002.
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

            ' NENDO is filled but stays hidden. The visible title comes from the 見出し text set
            ' next.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（従来分）"
            ' The padded strings are shown and are also used unquoted in the lookup conditions.
            ' For example, 5 and 12 give "TCD = 05" and "HCD = 012 and TCD = 05", which still
            ' compare as numbers.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name is looked up by both codes. HNM.Text is later passed to Log_Put in
            ' 戻るボタン_Click.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            '--- データセット
            Call Data_Set()
            ' Focuses a visible, editable TextBox one level under each top-level control. The
            ' parentheses keep ReadOnly from being read before the type check passes.
            ' Visible and ReadOnly are read late-bound on an Object. Exit For leaves only the
            ' inner loop, so a match in a later container calls Focus again, and the last call is
            ' the one used.
            For Each objCtl In Page.Controls
                For Each o In objCtl.Controls
                    If o.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (o.Visible = True And o.ReadOnly = False) Then
                        o.Focus()
                        Exit For
                    End If
                Next
            Next

        End If

    End Sub


    '***************************************************************************************************
    '*（プロシージャー名）Data_Set
    '*【機能】データベースから取得したデータを各コントロールに表示する
    '*【引数】なし
    '*【戻値】True:セット成功、False:セット失敗
    '*
    '*【備考】
    '***************************************************************************************************
    Private Function Data_Set() As Boolean
        ' Loads the row on a connection of its own. Page_Load uses it on first display, and it
        ' cleans up after itself in Finally.
        Dim Rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim objDB As New OdbcDbIf
        Data_Set = False

        strSQL = Sql_Select_Set()
        Try
            ' If Connect throws, control jumps to Catch and the user sees the error. Finally still
            ' calls Disconnect, and Rd stays Nothing so it is not disposed.
            objDB.Connect("kokuho", "kokuho", "kokuho", -1)

            Rd = objDB.ExecuteSql2(strSQL, -1)

            ' When no row matches, for example because HCD is outside 300 to 887, Gamen_Set is
            ' skipped. The boxes keep their markup defaults, gupdchk is left as it was, and the
            ' function still returns True.
            If Rd.HasRows Then
                Rd.Read()
                Call Gamen_Set(Rd)
            End If

            Data_Set = True

        Catch ex As Exception

            ' Errors become a browser alert rather than an exception, so Page_Load carries on to
            ' the focus loop.
            JMsgBox("Data_Set", ex.Message)

        Finally
            If Not Rd Is Nothing Then Rd.Dispose()
            objDB.Disconnect()
        End Try

        ' The result is True only when the Try block reached its end without an exception.
        Return Data_Set

    End Function
    ''' <summary>
    ''' Overload used inside 登録ボタン_Click's transaction. It works on the caller's connection, never
    ''' connects or disconnects, and rethrows errors so the caller can roll back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim Rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False
        ' Gives "Data_Set" as the method name in the error log line.
        Dim sname As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()
        Try
            ' Runs inside the caller's transaction, so it sees the row just updated by
            ' Data_Update(db) before the commit.
            Rd = db.ExecuteSql2(strSQL, -1)
            If Rd.HasRows Then
                Rd.Read()
                Call Gamen_Set(Rd)
            End If
            ' The reader is closed before returning, so the caller's commit runs on the same
            ' connection with no reader left open.
            Rd.Dispose()
            Data_Set = True
        Catch ex As Exception
            If Rd IsNot Nothing Then Rd.Dispose()
            Dim UserHost = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser = Request.Browser.Browser + Request.Browser.Version
            ' The error is logged here with the user's host, browser and the method name. The same
            ' exception is then rethrown to 登録ボタン_Click.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHost, Browser, guserid, "J060111Z画", sname, ex.Source, ex.Message))
            Throw ex
        End Try
        Return Data_Set
    End Function

    '***************************************************************************************************
    '*（プロシージャー名）Data_Update
    '*【機能】画面の入力データをデータベースに登録
    '*【引数】なし
    '*【戻値】True:更新成功、False:更新失敗
    '*
    '*【備考】
    '***************************************************************************************************
    Private Function Data_Update() As Boolean

        ' Performs the save with its own connection and transaction. It commits only when the
        ' update matched a row.
        Dim strSQL As String = ""
        Dim objDB As New OdbcDbIf
        Dim IsTranStart As Boolean = False
        Data_Update = False

        '------------------------------------------------------------------------
        ' 更新の排他制御チェック用キーセット（コントロールでぶつかるところは排除）
        '------------------------------------------------------------------------
        Dim dnow As DateTime = DateTime.Now
        ' The string is 19 characters of date and time plus at least one millisecond digit.
        ' Substring(0, 20) therefore never throws and keeps only the first of the 3 padded digits: 7 ms
        ' ends in "0" and 712 ms in "7".
        gupdchk(0) = dnow.ToString("yyyy/MM/dd HH:mm:ss") & dnow.Millisecond.ToString("000")
        ' Producing this stamp again in Data_Update(db) must keep the same format, or the UPDCHK
        ' values compared in the WHERE clause stop lining up between the two paths.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            objDB.Connect("kokuho", "kokuho", "kokuho", -1)
            '-----------------------
            ' トランザクション開始
            '-----------------------
            IsTranStart = True
            objDB.BeginTransaction()
            '-----------------
            ' SQL作成・実行
            '-----------------
            strSQL = Sql_Update_Set_01()
            ' A count of 0 is treated as a lost race: UPDCHK no longer equals gupdchk(1) because
            ' another session saved first, or the row is gone. Throwing rolls back the transaction
            ' and shows the message.
            If objDB.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '----------------------------
            ' コミット
            '----------------------------
            objDB.CommitTransaction()
            objDB.Disconnect()

            ' After the commit, the stamp just written becomes the expected one. A second save
            ' from the same page then matches the row again instead of reporting a conflict.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception

            If IsTranStart = True Then
                ' Rollback and Disconnect run only when the transaction flag was set. A failed
                ' Connect is therefore reported without either call.
                objDB.RollbackTransaction()
                objDB.Disconnect()
            End If

            JMsgBox("Data_Updatet", ex.Message)

        End Try

        Return Data_Update

    End Function
    ''' <summary>
    ''' Transaction-bound form of the save, called by 登録ボタン_Click. It neither commits nor
    ''' disconnects, and leaves both to the caller.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim strSQL As String = ""
        Data_Update = False
        Dim sname As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '------------------------------------------------------------------------
        ' 更新の排他制御チェック用キーセット（コントロールでぶつかるところは排除）
        '------------------------------------------------------------------------
        Dim dnow As DateTime = DateTime.Now
        gupdchk(0) = dnow.ToString("yyyy/MM/dd HH:mm:ss") & dnow.Millisecond.ToString("000")
        ' Same 20-character stamp rule as in the other overload.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            '-----------------
            ' SQL作成・実行
            '-----------------
            strSQL = Sql_Update_Set_01()
            ' Throwing here rolls back the outer transaction in 登録ボタン_Click. The user gets the
            ' message through that handler's JMsgBox.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' This moves the expected stamp forward before the outer commit. If a later step
            ' fails, 登録ボタン_Click must restore gupdchk(1) from its backup, because the new stamp
            ' was never committed.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            Dim UserHost = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHost, Browser, guserid, "J060111Z画", sname, ex.Source, ex.Message))
            ' Rethrown after logging, so 登録ボタン_Click rolls back and also logs the same error
            ' again.
            Throw ex
        End Try
        Return Data_Update
    End Function

    '***************************************************************************************************
    '*（プロシージャー名）Sql_Select_Set
    '*【機能】データ表示用SQL文作成処理
    '*【引数】なし
    '*【戻値】SQL文
    '*
    '*【備考】
    '***************************************************************************************************
    Private Function Sql_Select_Set() As String

        ' Builds the read for the one row this page edits. Every column gets a tb1_ alias, and
        ' Gamen_Set reads each value by that alias.
        Dim strSQL As String = ""
        '-----------------------
        ' SQL文を作成
        '-----------------------
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204008 as tb1_J204008"
        strSQL = strSQL & ",tb1.J204009 as tb1_J204009"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204108 as tb1_J204108"
        strSQL = strSQL & ",tb1.J204109 as tb1_J204109"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204408 as tb1_J204408"
        strSQL = strSQL & ",tb1.J204409 as tb1_J204409"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J204508 as tb1_J204508"
        strSQL = strSQL & ",tb1.J204509 as tb1_J204509"
        strSQL = strSQL & ",tb1.J200101 as tb1_J200101"
        strSQL = strSQL & ",tb1.J200102 as tb1_J200102"
        strSQL = strSQL & ",tb1.J200103 as tb1_J200103"
        strSQL = strSQL & ",tb1.J200104 as tb1_J200104"
        strSQL = strSQL & ",tb1.J200105 as tb1_J200105"
        strSQL = strSQL & ",tb1.J200106 as tb1_J200106"
        strSQL = strSQL & ",tb1.J200107 as tb1_J200107"
        strSQL = strSQL & ",tb1.J200108 as tb1_J200108"
        strSQL = strSQL & ",tb1.J200109 as tb1_J200109"
        strSQL = strSQL & ",tb1.J234101 as tb1_J234101"
        strSQL = strSQL & ",tb1.J234102 as tb1_J234102"
        strSQL = strSQL & ",tb1.J234103 as tb1_J234103"
        strSQL = strSQL & ",tb1.J234104 as tb1_J234104"
        strSQL = strSQL & ",tb1.J234105 as tb1_J234105"
        strSQL = strSQL & ",tb1.J234106 as tb1_J234106"
        strSQL = strSQL & ",tb1.J234107 as tb1_J234107"
        strSQL = strSQL & ",tb1.J234108 as tb1_J234108"
        strSQL = strSQL & ",tb1.J234109 as tb1_J234109"
        strSQL = strSQL & ",tb1.J234501 as tb1_J234501"
        strSQL = strSQL & ",tb1.J234502 as tb1_J234502"
        strSQL = strSQL & ",tb1.J234503 as tb1_J234503"
        strSQL = strSQL & ",tb1.J234504 as tb1_J234504"
        strSQL = strSQL & ",tb1.J234505 as tb1_J234505"
        strSQL = strSQL & ",tb1.J234506 as tb1_J234506"
        strSQL = strSQL & ",tb1.J234507 as tb1_J234507"
        strSQL = strSQL & ",tb1.J234508 as tb1_J234508"
        strSQL = strSQL & ",tb1.J234509 as tb1_J234509"
        strSQL = strSQL & ",tb1.J264101 as tb1_J264101"
        strSQL = strSQL & ",tb1.J264102 as tb1_J264102"
        strSQL = strSQL & ",tb1.J264103 as tb1_J264103"
        strSQL = strSQL & ",tb1.J264104 as tb1_J264104"
        strSQL = strSQL & ",tb1.J264105 as tb1_J264105"
        strSQL = strSQL & ",tb1.J264106 as tb1_J264106"
        strSQL = strSQL & ",tb1.J264107 as tb1_J264107"
        strSQL = strSQL & ",tb1.J264108 as tb1_J264108"
        strSQL = strSQL & ",tb1.J264109 as tb1_J264109"
        strSQL = strSQL & ",tb1.J264501 as tb1_J264501"
        strSQL = strSQL & ",tb1.J264502 as tb1_J264502"
        strSQL = strSQL & ",tb1.J264503 as tb1_J264503"
        strSQL = strSQL & ",tb1.J264504 as tb1_J264504"
        strSQL = strSQL & ",tb1.J264505 as tb1_J264505"
        strSQL = strSQL & ",tb1.J264506 as tb1_J264506"
        strSQL = strSQL & ",tb1.J264507 as tb1_J264507"
        strSQL = strSQL & ",tb1.J264508 as tb1_J264508"
        strSQL = strSQL & ",tb1.J264509 as tb1_J264509"

        strSQL = strSQL & ",tb1.J2201 as tb1_J2201"
        strSQL = strSQL & ",tb1.J2205 as tb1_J2205"
        strSQL = strSQL & ",tb1.J2501 as tb1_J2501"
        strSQL = strSQL & ",tb1.J2505 as tb1_J2505"
        strSQL = strSQL & ",tb1.J2801 as tb1_J2801"
        strSQL = strSQL & ",tb1.J2805 as tb1_J2805"

        ' UPDCHK is read together with the data so Gamen_Set can store it as the stamp the next
        ' update must match.
        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"

        '-----------------------
        ' FROM句
        '-----------------------
        strSQL = strSQL & " from JISY07011 as tb1"

        '-----------------------
        ' WHERE句
        '-----------------------
        strSQL = strSQL & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" _
                        & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                        & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                        & " and  tb1.HCD between 300 and 887" _
                        & "  and  tb1.DIV = 04"

        ' The WHERE clause is identical to the update's, apart from the UPDCHK condition there.
        ' For example, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 250 fails the 300 to 887 range and returns no row.
        strSQL = strSQL & ";"

        Return strSQL

    End Function

    '***************************************************************************************************
    '*（プロシージャー名）Gamen_Set
    '*【機能】データベースから取得したデータを各コントロールに表示する
    '*【引数】第１引数：Odbc‐DB レコードセット
    '*【戻値】True:格納成功、False:格納失敗
    '*
    '*【備考】
    '***************************************************************************************************
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        '-----------------------
        ' 画面項目へデータセット
        '-----------------------
        '--------------- 
        '--5月
        '---------------
        J204001.Text = IIf(Not IsDBNull(Rd("tb1_J204001")), Rd("tb1_J204001"), "")
        ' IIf evaluates both branches, so each column is read twice. The ratio format keeps four
        ' decimals: 1.5 shows as "1.5000" and NULL as "0".
        J204401.Text = IIf(Not IsDBNull(Rd("tb1_J204401")), String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        ' The amount format groups thousands: 1234567 shows as "1,234,567", and 0 or NULL shows as
        ' "0". Decimal.Parse in Sql_Update_Set_01 accepts the commas, so these texts go back as
        ' 1234567.
        J204101.Text = IIf(Not IsDBNull(Rd("tb1_J204101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        J204501.Text = IIf(Not IsDBNull(Rd("tb1_J204501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")
        J234101.Text = IIf(Not IsDBNull(Rd("tb1_J234101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234101")), "0")
        J234501.Text = IIf(Not IsDBNull(Rd("tb1_J234501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234501")), "0")
        ' The text columns fall back to "" rather than "0". Sql_Update_Set_01 writes them back
        ' quoted, so an empty box is saved as an empty string.
        J200101.Text = IIf(Not IsDBNull(Rd("tb1_J200101")), Rd("tb1_J200101"), "")
        J264101.Text = IIf(Not IsDBNull(Rd("tb1_J264101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264101")), "0")
        J264501.Text = IIf(Not IsDBNull(Rd("tb1_J264501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264501")), "0")

        '--------------- 
        '--6月
        '---------------
        J204002.Text = IIf(Not IsDBNull(Rd("tb1_J204002")), Rd("tb1_J204002"), "")
        J204402.Text = IIf(Not IsDBNull(Rd("tb1_J204402")), String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204102.Text = IIf(Not IsDBNull(Rd("tb1_J204102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J204502.Text = IIf(Not IsDBNull(Rd("tb1_J204502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")
        J234102.Text = IIf(Not IsDBNull(Rd("tb1_J234102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234102")), "0")
        J234502.Text = IIf(Not IsDBNull(Rd("tb1_J234502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234502")), "0")
        J200102.Text = IIf(Not IsDBNull(Rd("tb1_J200102")), Rd("tb1_J200102"), "")
        J264102.Text = IIf(Not IsDBNull(Rd("tb1_J264102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264102")), "0")
        J264502.Text = IIf(Not IsDBNull(Rd("tb1_J264502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264502")), "0")

        '--------------- 
        '--7月
        '---------------
        J204003.Text = IIf(Not IsDBNull(Rd("tb1_J204003")), Rd("tb1_J204003"), "")
        J204403.Text = IIf(Not IsDBNull(Rd("tb1_J204403")), String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204103.Text = IIf(Not IsDBNull(Rd("tb1_J204103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J204503.Text = IIf(Not IsDBNull(Rd("tb1_J204503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")
        J234103.Text = IIf(Not IsDBNull(Rd("tb1_J234103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234103")), "0")
        J234503.Text = IIf(Not IsDBNull(Rd("tb1_J234503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234503")), "0")
        J200103.Text = IIf(Not IsDBNull(Rd("tb1_J200103")), Rd("tb1_J200103"), "")
        J264103.Text = IIf(Not IsDBNull(Rd("tb1_J264103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264103")), "0")
        J264503.Text = IIf(Not IsDBNull(Rd("tb1_J264503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264503")), "0")

        '--------------- 
        '--8月
        '---------------
        J204004.Text = IIf(Not IsDBNull(Rd("tb1_J204004")), Rd("tb1_J204004"), "")
        J204404.Text = IIf(Not IsDBNull(Rd("tb1_J204404")), String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204104.Text = IIf(Not IsDBNull(Rd("tb1_J204104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J204504.Text = IIf(Not IsDBNull(Rd("tb1_J204504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")
        J234104.Text = IIf(Not IsDBNull(Rd("tb1_J234104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234104")), "0")
        J234504.Text = IIf(Not IsDBNull(Rd("tb1_J234504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234504")), "0")
        J200104.Text = IIf(Not IsDBNull(Rd("tb1_J200104")), Rd("tb1_J200104"), "")
        J264104.Text = IIf(Not IsDBNull(Rd("tb1_J264104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264104")), "0")
        J264504.Text = IIf(Not IsDBNull(Rd("tb1_J264504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264504")), "0")

        '--------------- 
        '--9月
        '---------------
        J204005.Text = IIf(Not IsDBNull(Rd("tb1_J204005")), Rd("tb1_J204005"), "")
        J204405.Text = IIf(Not IsDBNull(Rd("tb1_J204405")), String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204105.Text = IIf(Not IsDBNull(Rd("tb1_J204105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J204505.Text = IIf(Not IsDBNull(Rd("tb1_J204505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")
        J234105.Text = IIf(Not IsDBNull(Rd("tb1_J234105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234105")), "0")
        J234505.Text = IIf(Not IsDBNull(Rd("tb1_J234505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234505")), "0")
        J200105.Text = IIf(Not IsDBNull(Rd("tb1_J200105")), Rd("tb1_J200105"), "")
        J264105.Text = IIf(Not IsDBNull(Rd("tb1_J264105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264105")), "0")
        J264505.Text = IIf(Not IsDBNull(Rd("tb1_J264505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264505")), "0")

        '--------------- 
        '--10月
        '---------------
        J204006.Text = IIf(Not IsDBNull(Rd("tb1_J204006")), Rd("tb1_J204006"), "")
        J204406.Text = IIf(Not IsDBNull(Rd("tb1_J204406")), String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204106.Text = IIf(Not IsDBNull(Rd("tb1_J204106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J204506.Text = IIf(Not IsDBNull(Rd("tb1_J204506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")
        J234106.Text = IIf(Not IsDBNull(Rd("tb1_J234106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234106")), "0")
        J234506.Text = IIf(Not IsDBNull(Rd("tb1_J234506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234506")), "0")
        J200106.Text = IIf(Not IsDBNull(Rd("tb1_J200106")), Rd("tb1_J200106"), "")
        J264106.Text = IIf(Not IsDBNull(Rd("tb1_J264106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264106")), "0")
        J264506.Text = IIf(Not IsDBNull(Rd("tb1_J264506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264506")), "0")

        '--------------- 
        '--11月
        '---------------
        J204007.Text = IIf(Not IsDBNull(Rd("tb1_J204007")), Rd("tb1_J204007"), "")
        J204407.Text = IIf(Not IsDBNull(Rd("tb1_J204407")), String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204107.Text = IIf(Not IsDBNull(Rd("tb1_J204107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J204507.Text = IIf(Not IsDBNull(Rd("tb1_J204507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")
        J234107.Text = IIf(Not IsDBNull(Rd("tb1_J234107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234107")), "0")
        J234507.Text = IIf(Not IsDBNull(Rd("tb1_J234507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234507")), "0")
        J200107.Text = IIf(Not IsDBNull(Rd("tb1_J200107")), Rd("tb1_J200107"), "")
        J264107.Text = IIf(Not IsDBNull(Rd("tb1_J264107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264107")), "0")
        J264507.Text = IIf(Not IsDBNull(Rd("tb1_J264507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264507")), "0")

        '--------------- 
        '--12月
        '---------------
        J204008.Text = IIf(Not IsDBNull(Rd("tb1_J204008")), Rd("tb1_J204008"), "")
        J204408.Text = IIf(Not IsDBNull(Rd("tb1_J204408")), String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0")
        J204108.Text = IIf(Not IsDBNull(Rd("tb1_J204108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0")
        J204508.Text = IIf(Not IsDBNull(Rd("tb1_J204508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0")
        J234108.Text = IIf(Not IsDBNull(Rd("tb1_J234108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234108")), "0")
        J234508.Text = IIf(Not IsDBNull(Rd("tb1_J234508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234508")), "0")
        J200108.Text = IIf(Not IsDBNull(Rd("tb1_J200108")), Rd("tb1_J200108"), "")
        J264108.Text = IIf(Not IsDBNull(Rd("tb1_J264108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264108")), "0")
        J264508.Text = IIf(Not IsDBNull(Rd("tb1_J264508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264508")), "0")

        '--------------- 
        '--1月
        '---------------
        J204009.Text = IIf(Not IsDBNull(Rd("tb1_J204009")), Rd("tb1_J204009"), "")
        J204409.Text = IIf(Not IsDBNull(Rd("tb1_J204409")), String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0")
        J204109.Text = IIf(Not IsDBNull(Rd("tb1_J204109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0")
        J204509.Text = IIf(Not IsDBNull(Rd("tb1_J204509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0")
        J234109.Text = IIf(Not IsDBNull(Rd("tb1_J234109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234109")), "0")
        J234509.Text = IIf(Not IsDBNull(Rd("tb1_J234509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234509")), "0")
        J200109.Text = IIf(Not IsDBNull(Rd("tb1_J200109")), Rd("tb1_J200109"), "")
        J264109.Text = IIf(Not IsDBNull(Rd("tb1_J264109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264109")), "0")
        J264509.Text = IIf(Not IsDBNull(Rd("tb1_J264509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264509")), "0")

        ' The six totals use the same amount format and the same "0" fallback as the month rows,
        ' so they round-trip through Decimal.Parse in the same way.
        J2201.Text = IIf(Not IsDBNull(Rd("tb1_J2201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        J2205.Text = IIf(Not IsDBNull(Rd("tb1_J2205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        J2501.Text = IIf(Not IsDBNull(Rd("tb1_J2501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2501")), "0")
        J2505.Text = IIf(Not IsDBNull(Rd("tb1_J2505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2505")), "0")
        J2801.Text = IIf(Not IsDBNull(Rd("tb1_J2801")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2801")), "0")
        J2805.Text = IIf(Not IsDBNull(Rd("tb1_J2805")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2805")), "0")

        '--- 割合区分表示
        割合区分01.Text = cm.割合区分表示(J200101.Text)
        割合区分02.Text = cm.割合区分表示(J200102.Text)
        割合区分03.Text = cm.割合区分表示(J200103.Text)
        割合区分04.Text = cm.割合区分表示(J200104.Text)
        割合区分05.Text = cm.割合区分表示(J200105.Text)
        割合区分06.Text = cm.割合区分表示(J200106.Text)
        割合区分07.Text = cm.割合区分表示(J200107.Text)
        割合区分08.Text = cm.割合区分表示(J200108.Text)
        割合区分09.Text = cm.割合区分表示(J200109.Text)

        '--- 工程表用に更新チェックキー項目格納
        gupdchk(0) = ""
        ' Element 0 is cleared and element 1 takes the stored stamp. Saving the array to the
        ' session lets the next postback's update require exactly this UPDCHK value.
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        ' Only True is returned. Failures surface as exceptions to whichever Data_Set overload
        ' called this.
        Gamen_Set = True

        Return Gamen_Set

    End Function

    '***************************************************************************************************
    '*（プロシージャー名）Gamen_Check
    '*【機能】画面入力データのフォーマットチェック
    '*【引数】なし
    '*【戻値】True:OK   False:NG
    '*
    '*【備考】
    '***************************************************************************************************
    Private Function Gamen_Check() As Boolean

        ' gc_Focus starts at 0 and nothing in this function changes it, so the Else branch runs
        ' and 登録ボタン_Click proceeds with the save.
        Dim gc_Focus As Integer = 0
        Dim focus As TextBox = Nothing

        If gc_Focus <> 0 Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            focus.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If

    End Function

    '***************************************************************************************************
    '*（プロシージャー名）Sql_Update_Set_01
    '*【機能】データ更新用SQL文作成処理
    '*【引数】なし
    '*【戻値】SQL文
    '*
    '*【備考】
    '***************************************************************************************************
    Private Function Sql_Update_Set_01() As String

        ' Builds the update for every column Sql_Select_Set reads. The WHERE clause matches only
        ' while UPDCHK still holds the value that was read.
        Dim strSQL As String = ""

        '-----------------------
        ' SQL文を作成
        '-----------------------
        strSQL = "UPDATE JISY07011 SET "

        ' Text columns are written as quoted strings after passing through SanitizeSQL.
        strSQL = strSQL & " J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        ' Numeric columns go through Decimal.Parse, so "1,234,567" is written as 1234567. Text
        ' that is not a number throws FormatException before any SQL runs, and the caller's
        ' rollback and logging then apply.
        strSQL = strSQL & ",J204401 =  " & Decimal.Parse(J204401.Text).ToString
        strSQL = strSQL & ",J204101 =  " & Decimal.Parse(J204101.Text).ToString
        strSQL = strSQL & ",J204501 =  " & Decimal.Parse(J204501.Text).ToString
        strSQL = strSQL & ",J234101 =  " & Decimal.Parse(J234101.Text).ToString
        strSQL = strSQL & ",J234501 =  " & Decimal.Parse(J234501.Text).ToString
        strSQL = strSQL & ",J200101 = '" & cm.SanitizeSQL(J200101.Text) & "'"
        strSQL = strSQL & ",J264101 =  " & Decimal.Parse(J264101.Text).ToString
        strSQL = strSQL & ",J264501 =  " & Decimal.Parse(J264501.Text).ToString

        strSQL = strSQL & ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        strSQL = strSQL & ",J204402 =  " & Decimal.Parse(J204402.Text).ToString
        strSQL = strSQL & ",J204102 =  " & Decimal.Parse(J204102.Text).ToString
        strSQL = strSQL & ",J204502 =  " & Decimal.Parse(J204502.Text).ToString
        strSQL = strSQL & ",J234102 =  " & Decimal.Parse(J234102.Text).ToString
        strSQL = strSQL & ",J234502 =  " & Decimal.Parse(J234502.Text).ToString
        strSQL = strSQL & ",J200102 = '" & cm.SanitizeSQL(J200102.Text) & "'"
        strSQL = strSQL & ",J264102 =  " & Decimal.Parse(J264102.Text).ToString
        strSQL = strSQL & ",J264502 =  " & Decimal.Parse(J264502.Text).ToString

        strSQL = strSQL & ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        strSQL = strSQL & ",J204403 =  " & Decimal.Parse(J204403.Text).ToString
        strSQL = strSQL & ",J204103 =  " & Decimal.Parse(J204103.Text).ToString
        strSQL = strSQL & ",J204503 =  " & Decimal.Parse(J204503.Text).ToString
        strSQL = strSQL & ",J234103 =  " & Decimal.Parse(J234103.Text).ToString
        strSQL = strSQL & ",J234503 =  " & Decimal.Parse(J234503.Text).ToString
        strSQL = strSQL & ",J200103 = '" & cm.SanitizeSQL(J200103.Text) & "'"
        strSQL = strSQL & ",J264103 =  " & Decimal.Parse(J264103.Text).ToString
        strSQL = strSQL & ",J264503 =  " & Decimal.Parse(J264503.Text).ToString

        strSQL = strSQL & ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        strSQL = strSQL & ",J204404 =  " & Decimal.Parse(J204404.Text).ToString
        strSQL = strSQL & ",J204104 =  " & Decimal.Parse(J204104.Text).ToString
        strSQL = strSQL & ",J204504 =  " & Decimal.Parse(J204504.Text).ToString
        strSQL = strSQL & ",J234104 =  " & Decimal.Parse(J234104.Text).ToString
        strSQL = strSQL & ",J234504 =  " & Decimal.Parse(J234504.Text).ToString
        strSQL = strSQL & ",J200104 = '" & cm.SanitizeSQL(J200104.Text) & "'"
        strSQL = strSQL & ",J264104 =  " & Decimal.Parse(J264104.Text).ToString
        strSQL = strSQL & ",J264504 =  " & Decimal.Parse(J264504.Text).ToString

        strSQL = strSQL & ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        strSQL = strSQL & ",J204405 =  " & Decimal.Parse(J204405.Text).ToString
        strSQL = strSQL & ",J204105 =  " & Decimal.Parse(J204105.Text).ToString
        strSQL = strSQL & ",J204505 =  " & Decimal.Parse(J204505.Text).ToString
        strSQL = strSQL & ",J234105 =  " & Decimal.Parse(J234105.Text).ToString
        strSQL = strSQL & ",J234505 =  " & Decimal.Parse(J234505.Text).ToString
        strSQL = strSQL & ",J200105 = '" & cm.SanitizeSQL(J200105.Text) & "'"
        strSQL = strSQL & ",J264105 =  " & Decimal.Parse(J264105.Text).ToString
        strSQL = strSQL & ",J264505 =  " & Decimal.Parse(J264505.Text).ToString

        strSQL = strSQL & ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        strSQL = strSQL & ",J204406 =  " & Decimal.Parse(J204406.Text).ToString
        strSQL = strSQL & ",J204106 =  " & Decimal.Parse(J204106.Text).ToString
        strSQL = strSQL & ",J204506 =  " & Decimal.Parse(J204506.Text).ToString
        strSQL = strSQL & ",J234106 =  " & Decimal.Parse(J234106.Text).ToString
        strSQL = strSQL & ",J234506 =  " & Decimal.Parse(J234506.Text).ToString
        strSQL = strSQL & ",J200106 = '" & cm.SanitizeSQL(J200106.Text) & "'"
        strSQL = strSQL & ",J264106 =  " & Decimal.Parse(J264106.Text).ToString
        strSQL = strSQL & ",J264506 =  " & Decimal.Parse(J264506.Text).ToString

        strSQL = strSQL & ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        strSQL = strSQL & ",J204407 =  " & Decimal.Parse(J204407.Text).ToString
        strSQL = strSQL & ",J204107 =  " & Decimal.Parse(J204107.Text).ToString
        strSQL = strSQL & ",J204507 =  " & Decimal.Parse(J204507.Text).ToString
        strSQL = strSQL & ",J234107 =  " & Decimal.Parse(J234107.Text).ToString
        strSQL = strSQL & ",J234507 =  " & Decimal.Parse(J234507.Text).ToString
        strSQL = strSQL & ",J200107 = '" & cm.SanitizeSQL(J200107.Text) & "'"
        strSQL = strSQL & ",J264107 =  " & Decimal.Parse(J264107.Text).ToString
        strSQL = strSQL & ",J264507 =  " & Decimal.Parse(J264507.Text).ToString

        strSQL = strSQL & ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        strSQL = strSQL & ",J204408 =  " & Decimal.Parse(J204408.Text).ToString
        strSQL = strSQL & ",J204108 =  " & Decimal.Parse(J204108.Text).ToString
        strSQL = strSQL & ",J204508 =  " & Decimal.Parse(J204508.Text).ToString
        strSQL = strSQL & ",J234108 =  " & Decimal.Parse(J234108.Text).ToString
        strSQL = strSQL & ",J234508 =  " & Decimal.Parse(J234508.Text).ToString
        strSQL = strSQL & ",J200108 = '" & cm.SanitizeSQL(J200108.Text) & "'"
        strSQL = strSQL & ",J264108 =  " & Decimal.Parse(J264108.Text).ToString
        strSQL = strSQL & ",J264508 =  " & Decimal.Parse(J264508.Text).ToString

        strSQL = strSQL & ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        strSQL = strSQL & ",J204409 =  " & Decimal.Parse(J204409.Text).ToString
        strSQL = strSQL & ",J204109 =  " & Decimal.Parse(J204109.Text).ToString
        strSQL = strSQL & ",J204509 =  " & Decimal.Parse(J204509.Text).ToString
        strSQL = strSQL & ",J234109 =  " & Decimal.Parse(J234109.Text).ToString
        strSQL = strSQL & ",J234509 =  " & Decimal.Parse(J234509.Text).ToString
        strSQL = strSQL & ",J200109 = '" & cm.SanitizeSQL(J200109.Text) & "'"
        strSQL = strSQL & ",J264109 =  " & Decimal.Parse(J264109.Text).ToString
        strSQL = strSQL & ",J264509 =  " & Decimal.Parse(J264509.Text).ToString

        strSQL = strSQL & ",J2201 =  " & Decimal.Parse(J2201.Text).ToString
        strSQL = strSQL & ",J2205 =  " & Decimal.Parse(J2205.Text).ToString
        strSQL = strSQL & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        strSQL = strSQL & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        strSQL = strSQL & ",J2801 =  " & Decimal.Parse(J2801.Text).ToString
        strSQL = strSQL & ",J2805 =  " & Decimal.Parse(J2805.Text).ToString

        ' Writes the new stamp built in Data_Update. The same save both checks the old version and
        ' records a new one.
        strSQL = strSQL & ",UPDCHK = '" & gupdchk(0) & "'"

        '-----------------------
        ' WHERE句
        '-----------------------
        strSQL = strSQL & "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" _
                        & "  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                        & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                        & " and  HCD between 300 and 887" _
                        & "  and  DIV = 04"

        ' This is the concurrency check. If another session saved after this page read the row,
        ' UPDCHK holds that session's stamp instead of gupdchk(1), and no row is updated.
        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(1) & "'"

        strSQL = strSQL & ";"

        Return strSQL

    End Function

    '***************************************************************************************************
    '*（プロシージャー名）登録ボタン_Click
    '*【機能】画面の内容をデータベースに登録
    '*【引数】（一般的な引数のため、説明を省略）
    '*【戻値】（一般的な戻り値のため、説明を省略）
    '*
    '*【備考】
    '***************************************************************************************************
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        ' Runs the whole save on one connection: update, recalculation and re-read share one
        ' transaction, so a failure in any step undoes all of them.
        Dim cnDB As New OdbcDbIf
        ' Keeps the stamps as they were before the save. The Catch block uses them to undo the
        ' change Data_Update(db) makes to gupdchk(1).
        Dim bak_updchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim sname As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '----------------- 
        ' 画面入力チェック
        '-----------------
        If Gamen_Check() = True Then
            bak_updchk(0) = gupdchk(0)
            bak_updchk(1) = gupdchk(1)
            bak_updchk(2) = gupdchk(2)
        Else
            Exit Sub
        End If
        '---------------------
        ' データベース接続
        '-----------------
        Try
            cnDB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' From here on, any exception leads to the Catch block's rollback, including
            ' Data_Update(db)'s conflict exception.
            cnDB.BeginTransaction()
            '----------
            ' 更新処理
            '----------
            Data_Update(cnDB)
            ' Clearing OnClientClick after the commit marks the record as saved, so 戻るボタン_Click takes the
            ' recalculation path instead of deleting the row. The dependent recalculation for this
            ' year, prefecture and insurer runs on cnDB, inside the same transaction.
            Dim data_kousin As New ClsKousin(cnDB)
            ' The keys are copied one by one onto the ClsKousin instance before J060111Z更51 runs,
            ' on the same connection that holds the uncommitted update.
            data_kousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            data_kousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            data_kousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            data_kousin.J060111Z更51(0)
            '----------
            ' 再表示
            '----------
            Call Data_Set(cnDB)
            ' Commits only after the re-read. The controls and gupdchk(1) then already show the
            ' stamp that is being committed.
            cnDB.CommitTransaction()
            戻るボタン.OnClientClick = ""
            ' Registers an alert for the page that renders after this postback.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
            ' Finally still runs after this exit and disconnects.
            Exit Sub
        Catch ex As Exception
            ' The stamp written by the failed save was rolled back, so element 1 returns to the
            ' value the row still holds. The next attempt then matches again, unless another
            ' session really did save first.
            gupdchk(0) = String.Empty
            gupdchk(1) = bak_updchk(1)
            gupdchk(2) = bak_updchk(2)
            Session("UpdChk") = gupdchk
            ' Undoes the update and the recalculation together. The row keeps the values and
            ' UPDCHK it had before the click.
            cnDB.RollbackTransaction()
            Dim UserHost = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHost, Browser, guserid, "J060111Z画", sname, ex.Source, ex.Message))
            JMsgBox(sname, ex.Message)
            Exit Sub
        Finally
            ' Runs on success, on failure and on both Exit Sub paths.
            cnDB.Disconnect()
        End Try
    End Sub
    '*******************************************************************************
    '   事業概要説明書ボタン
    '*******************************************************************************
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name takes the four-digit year of gﾈﾝﾄﾞ, so a gﾈﾝﾄﾞ in year YYYY opens
        ' PDF/J0601011Z_YYYY.pdf in a new window under the title 計算式表示.
        Window_Open("PDF/J0601011Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    '******************************************************************************
    '【機能】メニューへ戻る
    '******************************************************************************
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' A locked page leaves at once, and Response.Redirect ends the response. Neither the
        ' recalculation nor the delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means the confirm was cleared after a successful save, or, as
        ' checked above, that the page is locked. The recalculation here covers HCD 300 to 887,
        ' the same range the page's SQL uses.
        If (戻るボタン.OnClientClick = "") Then
            Dim data_kousin As New ClsJan
            data_kousin.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（１－１）続紙", "")
        Else
            Dim cnDB As New OdbcDbIf
            Dim strSQL As String

            ' The unsaved path removes the row for this NENDO, DIV 04, TCD and HCD. Unlike the
            ' select and update, the delete has no HCD range condition.
            strSQL = "Delete From JISY07011 " _
                   & "Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 04 " _
                   & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The delete runs only when the 実績有無表 lookup of FLG246 for the same keys returns 0.
            ' Any other value keeps the row.
            If cm.Refer2("実績有無表", "FLG246", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                cnDB.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' The count returned by the delete is not checked. Deleting nothing because
                    ' the row is already gone is not an error here.
                    cnDB.ExecuteSql5(strSQL, -1)
                Finally
                    ' Disconnect and Dispose run even when the delete throws. The exception itself
                    ' is not caught in this handler.
                    cnDB.Disconnect()
                    cnDB.Dispose()
                End Try
            End If
            ' A cancel log entry is written even when the FLG246 check skipped the delete.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（１－１）続紙（キャンセル）", "")
        End If
        ' Both paths end here with the same menu redirect as the locked case: gmenu, or
        ' JMENU1.aspx when it is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    '***************************************************************************************************
    '*（プロシージャー名）Window_Open
    '*【機能】ウィンドウオープン
    '*【引数】p_name:ウィンドウ名
    '*       p_title:タイトル
    '*【戻値】なし
    '*
    '*【備考】
    '***************************************************************************************************
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' Opens pName in a new browser window through a startup script registered for the next
        ' render.
        Dim Wkey As Integer
        Dim r As Random
        Dim s As String

        '--- ランダムクラスのインスタンスを初期化
        r = New Random
        '--- 0-99999までのランダムな整数を取得
        Wkey = r.Next(99999)
        ' Pads the number to five digits, for example 42 becomes "00042", giving keys such as
        ' "Key00042".
        s = Wkey.ToString("00000")
        ' pName and pTitle are placed directly inside single-quoted JavaScript strings, so neither
        ' may contain a quote.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & s, "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    '***************************************************************************************************
    '*（プロシージャー名）JMsgBox
    '*【機能】メッセージボックス表示処理
    '*【引数】pMsg1:タイトル
    '*       pMsg2:メッセージ
    '*【戻値】なし
    '*
    '*【備考】
    '***************************************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'メッセージ内のｺｰﾄ'や改行を除去
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The script key is always "Mess1", so if JMsgBox is called twice in one request, only the
        ' first alert is registered. The \n inside the literal is a JavaScript escape that puts
        ' the title and the message on separate lines.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
