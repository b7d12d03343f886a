''' <summary>
''' Edits one JISNB row, chosen by fiscal year, prefecture code and insurer code taken from the
''' Session("Param") structure. On the first load, Page_Load fills the header labels from master
''' lookups. It then calls Data_Set, which runs Sql_Select_Set and passes the reader to Gamen_Set;
''' Gamen_Set fills the text boxes and stores the row's UPDCHK value in gupdchk(1) and in
''' Session("UpdChk"). The register button runs Gamen_Check and then, inside one transaction,
''' Data_Update(db), ClsKousin.JNB0更 and Data_Set(db). Data_Update(db) writes a fresh stamp only
''' where UPDCHK still equals gupdchk(1), so the session copy of gupdchk must come from an earlier
''' read. The check button runs ClsCheck and marks fields; the back button logs and, depending on
''' state, calls ClsJan.JS画 or deletes the row before redirecting.
''' </summary>
Public Class JNB0画1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Passed into every error log line and into cm.Log_Put, so log entries carry the signed-in
    ''' user.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                 ''//都道府県
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                   ''//保険者
    Private gﾈﾝｹﾞﾂ As DateTime                       ''//対象処理年月
    Private gﾈﾝﾄﾞ As DateTime                       ''//対象処理年度
    ''' <summary>
    ''' Appended to gchkkey as a two-digit minimum field.
    ''' </summary>
    Private gdiv As Integer                         ''//切替ｷｰ
    ''' <summary>
    ''' Redirect target for the back button; when it is empty, both redirect paths go to JMENU1.aspx
    ''' instead.
    ''' </summary>
    Private gmenu As String                         ''/callMENU
    Private gikbn1 As Integer                       ''//入力区分(1:国保 2:後期 3:介護)
    Private gikbn2 As Integer                       ''//入力区分(1:国保 2:後期 3:介護)
    Private gikbn3 As Integer                       ''//入力区分(1:Ａ表_2)
    Private gskbn1 As String                        ''//種別(1:国民健康保険 1:後期高齢者医療)
    Private gskbn2 As String                        ''//種別(1:国民健康保険 1:後期高齢者医療)
    Private gskbn3 As String                        ''//種別(1:Ａ表_2,2:Ｂ表_1,3:Ｂ表_2)
    Private gchkkey As String                       ''//データチェックキー
    ''' <summary>
    ''' Nine slots, of which this page touches three. Slot 1 holds the UPDCHK value the row had when
    ''' it was last read or written. Slot 0 holds the new stamp while an update runs. Slot 2 is only
    ''' saved and restored by the register handler. The array travels between postbacks through
    ''' Session("UpdChk").
    ''' </summary>
    Private gupdchk(8) As String                    ''//更新チェック
    ''' <summary>
    ''' Shared helper used for master lookups (Refer, Refer2), era conversion (GetWareki,
    ''' GetWarekiR) and logging (LogWrite, Log_Put).
    ''' </summary>
    Private cm As New ClsCommon
    ''' <summary>
    ''' Copy of the session parameter structure; Data_Check changes gikbn1 and writes the whole
    ''' structure back to Session("Param").
    ''' </summary>
    Private pm As ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without the session structure none of the keys below exist. Response.Redirect with its
        ' default end-response behaviour stops this request, so the assignments that follow never
        ' read an empty pm.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Reloaded on every request, postbacks included, because page fields do not survive
            ' between requests.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ''//引数設定
        guserid = pm.guserid                            ''//ユーザＩＤのセット
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ           ''//都道府県
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ             ''//保険者
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                             ''//処理年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                               ''//処理年度(西暦)
        gdiv = pm.gdiv                                  ''//切替ｷｰ
        gmenu = pm.gmenu                                ''/callMENU
        gikbn1 = pm.gikbn1                              ''//入力区分(1:国保 2:後期)
        gikbn2 = pm.gikbn2                              ''//入力区分(1:個表 2:総括表 3:年報)
        gikbn3 = pm.gikbn3                              ''//入力区分(1:Ａ表_1 2:Ａ表_2 3:Ｂ表_1 4:Ｂ表_2)
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Concatenates a 4-digit year, a 6-digit year-month, the prefecture as at least 2 digits,
        ' the insurer as at least 3 and gdiv as at least 2, giving 17 characters for normal codes.
        ' For example, prefecture 5, insurer 12 and gdiv 1 contribute "05", "012" and "01". The
        ' widths are minimums, so a code of 123 formatted with d2 still yields "123".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The register handler depends on gupdchk(1) being the UPDCHK value read on the first
        ' load, so the array is taken back from the session on every request.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Control setup and data loading run only on the first request; on postbacks the text
        ' boxes keep the values the user posted.
        If IsPostBack = False Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When pm.gLock is 1 the page is view-only: both action buttons are hidden and the
            ' back button loses its confirm prompt. Its click handler then redirects before
            ' reaching any delete logic.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' Hidden on load, but it still receives the same select-on-focus attribute as the
            ' input boxes below.
            Text001.Visible = False
            ' Each input box selects its whole content when focused, so typing replaces the old
            ' figure instead of appending to it.
            J0011.Attributes.Add("onfocus", "this.select();")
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
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0094.Attributes.Add("onfocus", "this.select();")
            J0095.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0043.Attributes.Add("onfocus", "this.select();")
            J0044.Attributes.Add("onfocus", "this.select();")
            J0045.Attributes.Add("onfocus", "this.select();")
            Text001.Attributes.Add("onfocus", "this.select();")
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")
            ' Codes are zero-padded for display, e.g. prefecture 5 shows as "05" and insurer 7 as
            ' "007".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The padded codes go unquoted into the WHERE text, so the comparison reads as
            ' numeric, e.g. "TCD = 05". An empty fourth argument is passed to every lookup.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' NENDO is filled with the era-year text but then hidden; the visible heading and 年１
            ' use the same year.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & "　国民健康保険事業年報Ｂ表（１）［実績報告用］"
            年１.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年　"                           ''//処理年度
            ''// 画面初期値セット
            Data_Set()
            ' Walks the page's top-level controls and their direct children only, looking for a
            ' visible, editable TextBox to focus. Exit For leaves just the inner loop, so each
            ' top-level container that holds such a box calls Focus again. Members are reached
            ' late-bound through Object.
            Dim ControlObj As Object
            ''//テキストフィールドへのフォーカス設定処理
            For Each ControlObj In Me.Page.Controls
                For Each ObjChild As Object In ControlObj.Controls
                    If ObjChild.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ObjChild.Visible = True And ObjChild.ReadOnly = False Then
                            ObjChild.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
            ''//終了
        End If
    End Sub

    ''========================================================================================
    ''       機能: 画面表示データ取得処理
    ''       返程: True = 表示データあり , False = 表示データなし 
    ''========================================================================================
    Private Function Data_Set() As Boolean
        ' Self-contained overload: it opens and closes its own connection, so it cannot join a
        ' caller's transaction.
        Dim Rd As System.Data.Odbc.OdbcDataReader = Nothing                    ''//データリーダークラス
        Dim SqlSelect As String = ""                                            ''//SELECT文
        Dim db As OdbcDbIf = New OdbcDbIf                                       ''//データベース操作クラス
        Dim ret As Boolean = False                                              ''//戻り値

        ''//SELECT文の編集
        SqlSelect = Sql_Select_Set()
        ' ret becomes True whenever the query runs, whether or not a row comes back. With no row,
        ' Gamen_Set is skipped, the boxes keep their markup values and gupdchk is not refreshed.
        Try
            ''//データベース接続開始
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ''//SQL文の発行
            Rd = db.ExecuteSql2(SqlSelect, -1)
            ''//データリーダーの読込
            If Rd.HasRows = True Then
                ''//読込成功
                Rd.Read()
                ''//画面表示
                Gamen_Set(Rd)
            End If
            ''//データベース接続終了
            ret = True
        Catch ex As Exception
            ' Errors are shown to the user as an alert and the function returns False; nothing is
            ' rethrown.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before Disconnect, and both run on success and on failure.
            If Not Rd Is Nothing Then Rd.Dispose()
            db.Disconnect()
        End Try
        Return ret
    End Function

    ''========================================================================================
    ''       機能: 画面表示データ取得処理（接続済みのデータベースを使用）
    ''       返程: True = 表示データあり , False = 表示データなし 
    ''========================================================================================
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Overload for use inside a caller's open transaction; it neither connects nor
        ' disconnects, so the read sees the caller's uncommitted writes.
        Dim Rd As System.Data.Odbc.OdbcDataReader = Nothing                    ''//データリーダークラス
        Dim SqlSelect As String = ""                                            ''//SELECT文
        Dim ret As Boolean = False                                              ''//戻り値
        ' The running method's name goes into the error log entry.
        Dim psn As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ''//SELECT文の編集
        SqlSelect = Sql_Select_Set()
        Try
            ''//SQL文の発行
            Rd = db.ExecuteSql2(SqlSelect, -1)
            ''//データリーダーの読込
            If Rd.HasRows = True Then
                ''//読込成功
                Rd.Read()
                ''//画面表示
                Gamen_Set(Rd)
            End If
            ' On success the reader is disposed here, because the catch block only covers the
            ' failure path.
            Rd.Dispose()
            ret = True
        Catch ex As Exception
            ' After disposing and logging, the exception is rethrown so the caller can roll back
            ' its transaction.
            If Rd IsNot Nothing Then Rd.Dispose()
            Dim ipAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAddress, browser, guserid, "JNB0画1", psn, ex.Source, ex.Message))
            Throw ex
        End Try
        Return ret
    End Function

    ''========================================================================================
    ''   更新処理
    ''       機能: 画面表示データ更新処理
    ''========================================================================================
    Private Function Data_Update() As Boolean
        ' Self-contained update: it connects, starts and commits its own transaction, and reports
        ' failure by alert and a False result rather than by an exception.
        Dim SqlUpdate_1 As String = ""                                             ''//UPDATE文１
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim dbOpen As Boolean = False                                           ''//データベースコネクト成功
        Dim ret As Boolean = False

        ''//データ更新開始時間取得
        Dim dt As DateTime = DateTime.Now
        ' The stamp is 19 characters plus the millisecond count padded to 3 digits, cut to 20. That
        ' keeps only the first millisecond digit, so 457 ms ends in "4" and 45 ms in "0". The string
        ' is always at least 20 characters, so Substring cannot throw.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") + dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        ' gupdchk(0) is set before the try block, so even a failed attempt leaves the new stamp in
        ' slot 0, while the session keeps its old copy.
        Try
            ''//データベースに接続
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Marks that a connection exists, so the catch block only rolls back and disconnects
            ' when there is something to release.
            dbOpen = True
            ''//トランザクション開始
            db.BeginTransaction()

            ''// UPDATE 文の発行
            SqlUpdate_1 = Sql_Update_Set_01()
            ''//UPDATE文発行
            If db.ExecuteSql5(SqlUpdate_1, -1) = 0 Then         ''排他チェックを行う
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Commit comes first; only after it succeeds are the in-memory and session stamps
            ' advanced.
            db.CommitTransaction()
            db.Disconnect()

            ''//更新成功
            gupdchk(1) = gupdchk(0)                         ''//更新成功の為、更新前の値を更新後に移動
            ' Slot 1 now carries the stamp just written, so the next update from this session
            ' matches the row again.
            Session("UpdChk") = gupdchk                     ''//終了時に登録、成功していた時はセッションを更新する。
            ret = True
        Catch ex As Exception
            ' When Connect itself threw, no transaction exists, so rollback and disconnect are
            ' skipped.
            If dbOpen Then
                db.RollbackTransaction()
                db.Disconnect()
            End If

            ' The first argument appears as the alert's first line.
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return ret
    End Function

    ''========================================================================================
    ''   更新処理
    ''       機能: 画面表示データ更新処理（接続済みのデータベースを使用）
    ''========================================================================================
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Transaction-bound variant: the caller owns connect, commit, rollback and disconnect, and
        ' failures reach the caller as exceptions.
        Dim SqlUpdate_1 As String = ""                                             ''//UPDATE文１
        Dim ret As Boolean = False
        Dim psn As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ''//データ更新開始時間取得
        Dim dt As DateTime = DateTime.Now
        ' Same 20-character stamp as the self-contained overload, cut after the first millisecond
        ' digit.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") + dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            ''//UPDATE文発行
            SqlUpdate_1 = Sql_Update_Set_01()
            ' Zero from ExecuteSql5 means the UPDCHK condition matched nothing; the thrown message
            ' reaches the user through the caller's catch block.
            If db.ExecuteSql5(SqlUpdate_1, -1) = 0 Then         ''排他チェックを行う
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ''//更新成功
            gupdchk(1) = gupdchk(0)                         ''//更新成功の為、更新前の値を更新後に移動
            ' The session is updated before the caller commits. If a later step fails, the
            ' register handler restores slots 1 and 2 and clears slot 0 in the session.
            Session("UpdChk") = gupdchk
            ret = True
        Catch ex As Exception
            ' Logs with the client address, browser name and version, user, page name and method
            ' name, then rethrows so the caller rolls back.
            Dim ipAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAddress, browser, guserid, "JNB0画1", psn, ex.Source, ex.Message))
            Throw ex
        End Try
        Return ret
    End Function

    ''========================================================================================
    ''   データチェック関数
    ''      機能: 画面表示データをチェックする
    ''========================================================================================
    Private Function Data_Check() As Boolean
        ' ClsCheck runs the checks on the database side; this method only reads the results back
        ' and marks the matching boxes.
        Dim Wclass As New ClsCheck
        Dim Wflag As Boolean = False

        ' Open is called before the try block, while Close sits in Finally, so the connection is
        ' released whenever the checks start.
        Wclass.Open()                                                       ''//データベース接続
        ' The checker receives the same fiscal year, codes, month and gdiv that key this page's
        ' row.
        Wclass.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Wclass.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Wclass.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        Wclass.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        Wclass.gdiv = gdiv

        Dim FocusControl As TextBox = Nothing
        Try
            ''//エラーコードを全て初期化する
            J0011MK.Text = ""
            J0021MK.Text = ""
            J0031MK.Text = ""
            J0041MK.Text = ""
            J0091MK.Text = ""
            ' Focus goes to the first flagged box in this method's test order: J0011, J0021,
            ' J0031, J0041, J0091.
            FocusControl = Nothing
            ''//エラーＨＥＲ等を初期化する
            Wclass.HJERR削()
            Wclass.HJERRW削()
            ''//データチェックＨＥＲ作成
            Wclass.JNB0CHK(0)
            ''//エラーＨＥＲ作成
            Wclass.HJERR作(13)

            ' Each Exist call asks whether HJERR has an ERRCD row with the given code and the
            ' given 正誤 mark. Either of two codes flags J0011.
            If (Wclass.Exist(1, "EJ0B001", "HJERR", "ERRCD", "正誤 = '×' ")) Or _
               (Wclass.Exist(1, "EJ0B010", "HJERR", "ERRCD", "正誤 = '×' ")) Then
                J0011MK.Text = "ERR"
                If FocusControl Is Nothing Then FocusControl = J0011
            End If

            ' A '×' result for this code marks J0021 as ERR.
            If (Wclass.Exist(1, "EJ0B002", "HJERR", "ERRCD", "正誤 = '×' ")) Then
                J0021MK.Text = "ERR"
                If FocusControl Is Nothing Then FocusControl = J0021
            End If
            ' A '△' result is weaker: it writes CHK only when J0021 is not already ERR, but it can
            ' still claim focus.
            If (Wclass.Exist(1, "EJ0B011", "HJERR", "ERRCD", "正誤 = '△' ")) Then
                If J0021MK.Text = "" Then
                    J0021MK.Text = "CHK"
                End If
                If FocusControl Is Nothing Then FocusControl = J0021
            End If

            ' A '×' result for this code marks J0031 as ERR.
            If (Wclass.Exist(1, "EJ0B003", "HJERR", "ERRCD", "正誤 = '×' ")) Then
                J0031MK.Text = "ERR"
                If FocusControl Is Nothing Then FocusControl = J0031
            End If

            ' Either of two codes flags J0041, as with J0011.
            If (Wclass.Exist(1, "EJ0B004", "HJERR", "ERRCD", "正誤 = '×' ")) Or _
               (Wclass.Exist(1, "EJ0B012", "HJERR", "ERRCD", "正誤 = '×' ")) Then
                J0041MK.Text = "ERR"
                If FocusControl Is Nothing Then FocusControl = J0041
            End If

            ' A '×' result for this code marks J0091 as ERR.
            If (Wclass.Exist(1, "EJ0B009", "HJERR", "ERRCD", "正誤 = '×' ")) Then
                J0091MK.Text = "ERR"
                If FocusControl Is Nothing Then FocusControl = J0091
            End If

            ' When nothing was flagged, no box is given focus here.
            If FocusControl IsNot Nothing Then
                FocusControl.Focus()
            End If
            ' The changed pm is written back to the session, so later requests that read
            ' Session("Param") see gikbn1 = 2.
            pm.gikbn1 = 2                              ''//入力区分
            Session("Param") = pm

            ' The error print page opens in a new window through a startup script, whether or not
            ' any marker was set.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' True only means the checks ran without an exception; it says nothing about whether
            ' errors were found.
            Wflag = True
        Catch ex As Exception
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs on both paths, so the checker's connection is closed even after an alert.
            Wclass.Close()                          ''// データベース切断
        End Try

        Return Wflag
    End Function

    ''========================================================================================
    ''   SQL_SELECT関数
    ''       機能: 表示に必要なデータを抽出するＳＱＬ文を設定する
    ''       返程: SQL文
    ''                      SQL = "SELECT data FROM table"
    ''========================================================================================
    Private Function Sql_Select_Set() As String
        ' Reads the single row for the current year, prefecture and insurer. The column aliases
        ' carry a tb1_ prefix, which Gamen_Set relies on.
        Dim SqlSelect As String = ""                                            ''//SELECT文

        SqlSelect = "select "                                               '' //SQL文作成開始　省略可能
        SqlSelect += " tb1.TCD as tb1_TCD"                                 ''//都道府県コード
        SqlSelect += ",tb1.HCD as tb1_HCD"                                 ''//保険者コード
        SqlSelect += ",tb1.NENDO as tb1_NENDO"                             ''//年度
        SqlSelect += ",tb1.J0012 as tb1_J0012"                             ''//夜間・休日急病センター 診療所等 日数
        SqlSelect += ",tb1.J0013 as tb1_J0013"                             ''//夜間・休日急病センター 診療所等 点数
        SqlSelect += ",tb1.J0014 as tb1_J0014"                             ''//夜間・休日急病センター 調剤 日数
        SqlSelect += ",tb1.J0015 as tb1_J0015"                             ''//夜間・休日急病センター 調剤 点数
        SqlSelect += ",tb1.J0011 as tb1_J0011"                             ''//夜間・休日急病センター 入院外食事療養 日数
        SqlSelect += ",tb1.J0021 as tb1_J0021"                             ''//自立・その他の病院 診療所等 日数
        SqlSelect += ",tb1.J0022 as tb1_J0022"                             ''//自立・その他の病院 診療所等 点数
        SqlSelect += ",tb1.J0023 as tb1_J0023"                             ''//自立・その他の病院 調剤 日数
        SqlSelect += ",tb1.J0024 as tb1_J0024"                             ''//自立・その他の病院 調剤 点数
        SqlSelect += ",tb1.J0025 as tb1_J0025"                             ''//自立・その他の病院 入院外食事療養 日数
        SqlSelect += ",tb1.J0031 as tb1_J0031"                             ''//国民健康保険成年後見センター延べ人数
        SqlSelect += ",tb1.J0032 as tb1_J0032"                             ''//国民健康保険成年後見センター実人数
        SqlSelect += ",tb1.J0033 as tb1_J0033"                             ''//国民健康保険地域包括支援センター延べ人数
        SqlSelect += ",tb1.J0034 as tb1_J0034"                             ''//国民健康保険地域包括支援センター実人数
        SqlSelect += ",tb1.J0035 as tb1_J0035"                             ''//介護予防日常生活支援総合事業延べ人数
        SqlSelect += ",tb1.J0041 as tb1_J0041"                             ''//一般診療所 診療所等 日数
        SqlSelect += ",tb1.J0042 as tb1_J0042"                             ''//一般診療所 診療所等 点数
        SqlSelect += ",tb1.J0043 as tb1_J0043"                             ''//一般診療所 調剤 日数
        SqlSelect += ",tb1.J0044 as tb1_J0044"                             ''//一般診療所 調剤 点数
        SqlSelect += ",tb1.J0045 as tb1_J0045"                             ''//一般診療所 入院外食事療養 日数
        SqlSelect += ",tb1.J0091 as tb1_J0091"                             ''//保健師の延べ人数
        SqlSelect += ",tb1.J0092 as tb1_J0092"                             ''//保健師の実人数
        SqlSelect += ",tb1.J0093 as tb1_J0093"                             ''//保健師期間(月)
        SqlSelect += ",tb1.J0094 as tb1_J0094"                             ''//看護師の延べ人数
        SqlSelect += ",tb1.J0095 as tb1_J0095"                             ''//看護師の実人数
        SqlSelect += ",tb1.UPDCHK as tb1_UPDCHK"                           ''//更新チェック
        SqlSelect += " from JISNB as tb1"                               ''//基本表
        ' gﾈﾝﾄﾞ is a DateTime joined straight into the text, so NENDO is compared with VB's
        ' default string form of that date. The UPDATE and DELETE statements build NENDO the same
        ' way, so all three address the same row.
        SqlSelect += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"                                ''//対象処理年度
        ' Codes go in unpadded here, e.g. prefecture 5 becomes "TCD = 5".
        SqlSelect += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString                    ''/都道府県
        SqlSelect += "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()                         ''/保険者
        ' The statement ends with a semicolon, as the UPDATE and DELETE statements do.
        SqlSelect += ";"

        Return SqlSelect
    End Function

    ''========================================================================================
    ''   画面表示設定関数
    ''       機能: 画面要素に、データリーダのデータを設定する
    ''             データリーダーの値をコントロールに一つずつ設定する
    ''       返程: True = データあり False = データなし
    ''========================================================================================
    Private Function Gamen_Set(ByVal Rd As System.Data.Odbc.OdbcDataReader) As Boolean
        ''//値の設定
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), CStr("0"))
        ' Every column follows one pattern: a NULL shows as "0", and a value is formatted with
        ' thousands separators and no decimals. For example, 1234567 shows as "1,234,567" and 0
        ' shows as "0" because of the final 0 in the pattern.
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), CStr("0"))
        J0013.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), CStr("0"))
        J0014.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), CStr("0"))
        J0015.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), CStr("0"))
        J0021.Text = IIf(Not IsDBNull(Rd("tb1_J0021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), CStr("0"))
        J0022.Text = IIf(Not IsDBNull(Rd("tb1_J0022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), CStr("0"))
        J0023.Text = IIf(Not IsDBNull(Rd("tb1_J0023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), CStr("0"))
        J0024.Text = IIf(Not IsDBNull(Rd("tb1_J0024")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0024")), CStr("0"))
        J0025.Text = IIf(Not IsDBNull(Rd("tb1_J0025")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0025")), CStr("0"))
        J0031.Text = IIf(Not IsDBNull(Rd("tb1_J0031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), CStr("0"))
        J0032.Text = IIf(Not IsDBNull(Rd("tb1_J0032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), CStr("0"))
        J0033.Text = IIf(Not IsDBNull(Rd("tb1_J0033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), CStr("0"))
        J0034.Text = IIf(Not IsDBNull(Rd("tb1_J0034")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0034")), CStr("0"))
        J0035.Text = IIf(Not IsDBNull(Rd("tb1_J0035")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0035")), CStr("0"))
        J0091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), CStr("0"))
        J0092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), CStr("0"))
        J0093.Text = IIf(Not IsDBNull(Rd("tb1_J0093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), CStr("0"))
        J0094.Text = IIf(Not IsDBNull(Rd("tb1_J0094")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0094")), CStr("0"))
        J0095.Text = IIf(Not IsDBNull(Rd("tb1_J0095")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), CStr("0"))
        J0041.Text = IIf(Not IsDBNull(Rd("tb1_J0041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), CStr("0"))
        J0042.Text = IIf(Not IsDBNull(Rd("tb1_J0042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), CStr("0"))
        J0043.Text = IIf(Not IsDBNull(Rd("tb1_J0043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), CStr("0"))
        J0044.Text = IIf(Not IsDBNull(Rd("tb1_J0044")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0044")), CStr("0"))
        J0045.Text = IIf(Not IsDBNull(Rd("tb1_J0045")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0045")), CStr("0"))
        ' Slot 0 is cleared and slot 1 takes the row's stored stamp; saving both to the session
        ' sets the baseline for the next UPDATE.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk
        ' Returns True on every path.
        Return True
    End Function

    ''========================================================================================
    ''   入力項目チェック関数
    ''      機能: 入力項目のエラーチェックを行う
    ''========================================================================================
    Private Function Gamen_Check() As Boolean
        ' Every box is normalised and checked, even after the first failure, so all invalid
        ' entries are reset in a single pass.
        Dim Rtn As Boolean
        Dim errFlg As Boolean = False
        Dim FocusControl As TextBox = Nothing
        ' StrConv narrow turns full-width digits and commas into ASCII, so Decimal.TryParse and
        ' Decimal.Parse can read them.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        ' TryParse accepts thousands separators, so "1,234" passes. Empty or non-numeric text
        ' fails: the box is set to "0" and, if it is the first failure, it becomes the focus
        ' target.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            J0011.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0011
            End If
        Else
            ' A valid entry is re-shown in display form, e.g. "1234" becomes "1,234". A fraction
            ' is rounded in the display, e.g. "12.4" becomes "12", and Sql_Update_Set_01 later
            ' parses that rounded text.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If

        ''//J0012
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If

        ''//J0013
        J0013.Text = StrConv(J0013.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0013.Text, Nothing) Then
            J0013.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0013
            End If
        Else
            J0013.Text = String.Format("{0:###,###,###,##0}", CDec(J0013.Text))
        End If

        ''//J0014
        J0014.Text = StrConv(J0014.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0014.Text, Nothing) Then
            J0014.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0014
            End If
        Else
            J0014.Text = String.Format("{0:###,###,###,##0}", CDec(J0014.Text))
        End If

        ''//J0015
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If

        ''//J0021
        J0021.Text = StrConv(J0021.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        ' Same pattern for the remaining boxes. The order J0011–J0035, J0091–J0095, J0041–J0045
        ' decides which failing box gets focus.
        If Not Decimal.TryParse(J0021.Text, Nothing) Then
            J0021.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0021
            End If
        Else
            J0021.Text = String.Format("{0:###,###,###,##0}", CDec(J0021.Text))
        End If

        ''//J0022
        J0022.Text = StrConv(J0022.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0022.Text, Nothing) Then
            J0022.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0022
            End If
        Else
            J0022.Text = String.Format("{0:###,###,###,##0}", CDec(J0022.Text))
        End If

        ''//J0023
        J0023.Text = StrConv(J0023.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0023.Text, Nothing) Then
            J0023.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0023
            End If
        Else
            J0023.Text = String.Format("{0:###,###,###,##0}", CDec(J0023.Text))
        End If

        ''//J0024
        J0024.Text = StrConv(J0024.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0024.Text, Nothing) Then
            J0024.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0024
            End If
        Else
            J0024.Text = String.Format("{0:###,###,###,##0}", CDec(J0024.Text))
        End If

        ''//J0025
        J0025.Text = StrConv(J0025.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0025.Text, Nothing) Then
            J0025.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0025
            End If
        Else
            J0025.Text = String.Format("{0:###,###,###,##0}", CDec(J0025.Text))
        End If

        ''//J0031
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If

        ''//J0032
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If

        ''//J0033
        J0033.Text = StrConv(J0033.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0033.Text, Nothing) Then
            J0033.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0033
            End If
        Else
            J0033.Text = String.Format("{0:###,###,###,##0}", CDec(J0033.Text))
        End If

        ''//J0034
        J0034.Text = StrConv(J0034.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0034.Text, Nothing) Then
            J0034.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0034
            End If
        Else
            J0034.Text = String.Format("{0:###,###,###,##0}", CDec(J0034.Text))
        End If

        ''//J0035
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If

        ''//J0091
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If

        ''//J0092
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If

        ''//J0093
        J0093.Text = StrConv(J0093.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0093.Text, Nothing) Then
            J0093.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0093
            End If
        Else
            J0093.Text = String.Format("{0:###,###,###,##0}", CDec(J0093.Text))
        End If

        ''//J0094
        J0094.Text = StrConv(J0094.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0094.Text, Nothing) Then
            J0094.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0094
            End If
        Else
            J0094.Text = String.Format("{0:###,###,###,##0}", CDec(J0094.Text))
        End If

        ''//J0095
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If

        ''//J0041
        J0041.Text = StrConv(J0041.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0041.Text, Nothing) Then
            J0041.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0041
            End If
        Else
            J0041.Text = String.Format("{0:###,###,###,##0}", CDec(J0041.Text))
        End If

        ''//J0042
        J0042.Text = StrConv(J0042.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0042.Text, Nothing) Then
            J0042.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0042
            End If
        Else
            J0042.Text = String.Format("{0:###,###,###,##0}", CDec(J0042.Text))
        End If

        ''//J0043
        J0043.Text = StrConv(J0043.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0043.Text, Nothing) Then
            J0043.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0043
            End If
        Else
            J0043.Text = String.Format("{0:###,###,###,##0}", CDec(J0043.Text))
        End If

        ''//J0044
        J0044.Text = StrConv(J0044.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0044.Text, Nothing) Then
            J0044.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0044
            End If
        Else
            J0044.Text = String.Format("{0:###,###,###,##0}", CDec(J0044.Text))
        End If

        ''//J0045
        J0045.Text = StrConv(J0045.Text, VbStrConv.Narrow, 0)                               ''//半角変換
        If Not Decimal.TryParse(J0045.Text, Nothing) Then
            J0045.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                FocusControl = J0045
            End If
        Else
            J0045.Text = String.Format("{0:###,###,###,##0}", CDec(J0045.Text))
        End If

        ' At least one box failed. After the alert, focus goes to the first failing box; since
        ' failed boxes now read "0", pressing register again would pass the check.
        If errFlg Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            FocusControl.Focus()
            Rtn = False
        Else
            Rtn = True
        End If

        ' True lets the register handler go on to the database steps.
        Return Rtn
    End Function


    ''========================================================================================
    ''   SQL_UPDATE関数
    ''       機能: ＵＰＤＡＴＥ文を設定する
    ''       返程: SQL文
    ''                      SQL = "UPDATE table SET data = '1', data = '2' "
    ''                      SQL = SQL & " WHERE data = '3'"
    ''========================================================================================
    Private Function Sql_Update_Set_01() As String
        ' Builds the UPDATE from the text boxes after Gamen_Check has normalised them, so each
        ' Decimal.Parse reads display text such as "1,234" and writes 1234.
        Dim SqlUpdate As String = "UPDATE JISNB SET "                                   ''//UPDATE文

        ' Values are written unquoted as plain numbers. A box holding "-5" writes -5, because
        ' negative numbers pass the check.
        SqlUpdate &= " J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        SqlUpdate &= ",J0012 =  " & Decimal.Parse(J0012.Text).ToString()
        SqlUpdate &= ",J0013 =  " & Decimal.Parse(J0013.Text).ToString()
        SqlUpdate &= ",J0014 =  " & Decimal.Parse(J0014.Text).ToString()
        SqlUpdate &= ",J0015 =  " & Decimal.Parse(J0015.Text).ToString()
        SqlUpdate &= ",J0021 =  " & Decimal.Parse(J0021.Text).ToString()
        SqlUpdate &= ",J0022 =  " & Decimal.Parse(J0022.Text).ToString()
        SqlUpdate &= ",J0023 =  " & Decimal.Parse(J0023.Text).ToString()
        SqlUpdate &= ",J0024 =  " & Decimal.Parse(J0024.Text).ToString()
        SqlUpdate &= ",J0025 =  " & Decimal.Parse(J0025.Text).ToString()
        SqlUpdate &= ",J0031 =  " & Decimal.Parse(J0031.Text).ToString()
        SqlUpdate &= ",J0032 =  " & Decimal.Parse(J0032.Text).ToString()
        SqlUpdate &= ",J0033 =  " & Decimal.Parse(J0033.Text).ToString()
        SqlUpdate &= ",J0034 =  " & Decimal.Parse(J0034.Text).ToString()
        SqlUpdate &= ",J0035 =  " & Decimal.Parse(J0035.Text).ToString()
        SqlUpdate &= ",J0091 =  " & Decimal.Parse(J0091.Text).ToString()
        SqlUpdate &= ",J0092 =  " & Decimal.Parse(J0092.Text).ToString()
        SqlUpdate &= ",J0093 =  " & Decimal.Parse(J0093.Text).ToString()
        SqlUpdate &= ",J0094 =  " & Decimal.Parse(J0094.Text).ToString()
        SqlUpdate &= ",J0095 =  " & Decimal.Parse(J0095.Text).ToString()
        SqlUpdate &= ",J0041 =  " & Decimal.Parse(J0041.Text).ToString()
        SqlUpdate &= ",J0042 =  " & Decimal.Parse(J0042.Text).ToString()
        SqlUpdate &= ",J0043 =  " & Decimal.Parse(J0043.Text).ToString()
        SqlUpdate &= ",J0044 =  " & Decimal.Parse(J0044.Text).ToString()
        SqlUpdate &= ",J0045 =  " & Decimal.Parse(J0045.Text).ToString()
        ' Writes the new stamp from gupdchk(0) as the row's UPDCHK.
        SqlUpdate &= ",UPDCHK = '" & gupdchk(0) & "'"                   ''//更新日時

        ' The key is built in the same form as in Sql_Select_Set, so the UPDATE targets the row
        ' that was read.
        SqlUpdate &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"                               ''//対象処理年度
        SqlUpdate &= "  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString                ''/都道府県
        SqlUpdate &= "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString                         ''/保険者

        ' Optimistic concurrency check: the row changes only while its UPDCHK still equals the
        ' value this session last saw.
        SqlUpdate &= " AND UPDCHK = '" & gupdchk(1) & "'"                                      ''//条件として更新日時条件を追加
        SqlUpdate &= ";"

        Return SqlUpdate
    End Function

    ''========================================================================================
    ''   チェックボタンクリック時処理
    ''========================================================================================
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' The Boolean result is ignored; markers, focus and the print window are all the feedback
        ' the user gets.
        Data_Check()                                    ''//データチェック処理
    End Sub


    ''========================================================================================
    ''   登録ボタンクリック時処理
    ''========================================================================================
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' One connection and one transaction cover the update, the ClsKousin work and the re-read,
        ' so all three commit or roll back together.
        Dim db As OdbcDbIf = New OdbcDbIf
        ' Snapshot of the first three stamp slots, used to restore them when anything inside the
        ' transaction throws.
        Dim befupdchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim psn As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' When validation fails, Gamen_Check has already shown an alert, and no database work
        ' takes place.
        If Gamen_Check() Then
            ''//トランザクション開始前にエラーとなった場合に
            ''//取得しておいた更新チェックを元に戻す
            befupdchk(0) = gupdchk(0)
            befupdchk(1) = gupdchk(1)
            befupdchk(2) = gupdchk(2)

            Try
                ' Connect sits inside the try block, so a connection failure goes through the same
                ' restore, log and alert path.
                db.Connect("kokuho", "kokuho", "kokuho", -1)        ''//DB接続
                db.BeginTransaction()                               ''//トランザクション開始

                ' The result is ignored; a concurrency conflict or SQL error arrives as an
                ' exception and skips everything up to the catch.
                Data_Update(db)                                     ''//更新処理

                ' ClsKousin is built on the same db, so its table updates join this transaction.
                Dim ksData As ClsKousin = New ClsKousin(db)
                ksData.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                ksData.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                ksData.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Runs after this page's UPDATE, inside the same transaction, so it sees the new
                ' values.
                Call ksData.JNB0更(0)                           ''//テーブル更新

                ''//基に表示データを取得
                Data_Set(db)
                ' Commit comes only after the re-read succeeds.
                db.CommitTransaction()                          ''//コミットトランザクション
                戻るボタン.OnClientClick = ""
                Call JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()                              ''//ボタンフォーカス取得
            Catch ex As Exception

                ''//更新に失敗の為、値を元に戻す
                gupdchk(0) = String.Empty                       ''//更新チェック戻す
                ' Slot 0 is cleared instead of restored, and slots 1 and 2 return to their
                ' snapshot. Writing to the session overwrites any stamp Data_Update(db) saved
                ' before the failure.
                gupdchk(1) = befupdchk(1)                       ''//更新チェック戻す
                gupdchk(2) = befupdchk(2)                       ''//更新チェック戻す
                Session("UpdChk") = gupdchk                     ''//戻した値をセッションに保存
                ' Undoes the update and any ClsKousin changes made so far.
                db.RollbackTransaction()                        ''//ロールバック

                ' The same logging as in the inner methods, so a failure raised inside
                ' Data_Update(db) is logged twice.
                Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, HttpContext.Current.Request.UserHostAddress, Request.Browser.Browser & Request.Browser.Version, guserid, "JNB0画1", psn, ex.Source, ex.Message))
                Call JMsgBox(psn, ex.Message)
            Finally
                ' Runs on both paths, after commit or after rollback.
                db.Disconnect()                                 ''//ＤＢ切断
            End Try
        End If
    End Sub

    ''========================================================================================
    ''   仕様ボタンクリック時処理
    ''========================================================================================
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens a PDF whose file name ends in the 4-digit fiscal year, e.g. "PDF/J0B0001S_"
        ' followed by that year and ".pdf".
        Window_Open("PDF/J0B0001S_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''========================================================================================
    ''   戻るボタンクリック時処理
    ''========================================================================================
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' A view-only page redirects right away. The redirect ends the request, so the lock and
        ' delete logic below is never reached in this state.
        If pm.gLock = 1 Then                                        '// 更新ロックあり
            If gmenu = "" Then                                      ''//コールメニューが空の時
                Response.Redirect("JMENU1.aspx")                    ''JMENU.aspxにｺｰﾙバック
            Else
                Response.Redirect(gmenu)                            ''/menu.aspxにｺｰﾙﾊﾞｯｸ
            End If
        End If

        ' An empty prompt means the data was registered during this page's life (see the register
        ' handler). Otherwise the prompt is still the one set on the first load.
        If 戻るボタン.OnClientClick = "" Then
            ''//入力項目にない場合（参照）状態
            ''//ロックデータを解除する
            Dim WLock As New ClsJan
            ' Called with the fiscal year, both codes and fixed numeric arguments.
            WLock.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            ' Records the exit in the activity log, using the insurer name shown in HNM.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", _
                "入力処理　実績年報Ｂ", "")
        Else
            ''//未登録のデータを削除する
            Dim WLock As New OdbcDbIf
            ' Deletes the row only when the FLG03 lookup in 実績有無表 for the same year and codes
            ' returns 0; when it returns anything else, the row is kept.
            Dim Wstr As String = "Delete From JISNB" & _
                                        " Where NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                                        " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                                        " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ''//実績有無表フラグ
            If cm.Refer2("実績有無表", "FLG03", "NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                               " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                               " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' Connect is called before the try block; once it succeeds, Finally always
                ' disconnects and disposes.
                WLock.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    WLock.ExecuteSql5(Wstr, -1)
                Finally
                    WLock.Disconnect()
                    WLock.Dispose()
                End Try
            End If
            ' Logged as a cancellation, whether or not the delete actually ran.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", _
                "入力処理　実績年報Ｂ（キャンセル）", "")
        End If
        ' Both branches end here. An empty gmenu falls back to JMENU1.aspx.
        If gmenu = "" Then                                      ''//コールメニューが空の時
            Response.Redirect("JMENU1.aspx")                        ''JMENU.aspxにｺｰﾙバック
        Else
            Response.Redirect(gmenu)                                ''/menu.aspxにｺｰﾙﾊﾞｯｸ
        End If
    End Sub

    ''========================================================================================
    ''   Window_Open関数
    ''       機能: 新しい別ウィンドウを開き、それにＣ＃からHtmlを出力する
    ''========================================================================================
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Random.Next(99999) returns 0 to 99998, so each call usually gets its own script key. Two
        ' calls in one request that drew the same key would register only the first script; e.g.
        ' 42 gives "Key00042".
        Dim key As Int32 = New Random().Next(99999)
        ' The window is opened by a startup script at a fixed 900×750 size with scrollbars and
        ' resizing on, and pTitle is used as the window name.
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & key.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''========================================================================================
    ''   JAVA_MsgBox関数
    ''       機能: 画面にメッセージボックスを作成し表示する
    ''========================================================================================
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF, single quotes and double quotes are removed from pMsg2 so it fits inside the
        ' single-quoted JavaScript string; pMsg1 is inserted unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The script key is fixed as "Mess1", so only the first message registered in a request is
        ' sent; later calls in the same request are dropped.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
