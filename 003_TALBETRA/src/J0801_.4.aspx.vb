' Loads one record into an ASP.NET entry form and writes it back over ODBC, taking its working
' context from the session. Page_Load reads the session parameter object, copies its fields into
' page fields, builds a composite key and picks up the update-check stamp pair. On the first
' request only, it sets which boxes are read-only, fills headings and names, and calls Data_Set,
' which runs the SELECT from Sql_Select_Set and passes the first row to Gamen_Set. Data_Update
' writes a fresh timestamp into gupdchk(0) and runs the UPDATE from Sql_Update_Set_01, treating
' zero affected rows as another user's change; after success it copies the stamp into gupdchk(1)
' and stores the pair in Session. Each of the two has an overload that takes an open connection,
' leaves connect, transaction and disconnect to the caller, and logs and rethrows errors instead
' of showing a message. Option Strict Off is needed for the late-bound member calls on Object in
' the focus search.
Option Strict Off
Imports System.Data
Imports System.Data.Odbc

Partial Public Class J0801画
    Inherits System.Web.UI.Page

    '他ユーザー更新チェック用キー賢
    '更新鍵

    'クラス

#Region "Page_Load"
    ''' <summary>
    ''' Page_Load
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'ｾｯｼｮﾝ情報の取得
        If Session("Param") Is Nothing Then
            ' The single-argument Redirect ends the response, so a request without Param stops
            ' here and none of the field copies below run against a missing object.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Every later read of context, including the lock flag tested below, comes through pm.
            pm = Session("Param")
        End If

        ' These copies run on every request, postbacks included, so the methods below see current
        ' values; guserid also goes into the error log lines.
        guserid = pm.guserid                  'ログインユーザー
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ          '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                        '処理年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                          '処理年度
        gdiv = pm.gdiv                            '年次・見込み
        gmenu = pm.gmenu                          '前画面
        gikbn1 = pm.gikbn1                        '医療費file用入力区分１
        gikbn2 = pm.gikbn2                        '医療費file用入力区分２
        gikbn3 = pm.gikbn3                        '医療費file用入力区分３
        gskbn1 = pm.gskbn1                        '集計用区分１
        gskbn2 = pm.gskbn2                        '集計用区分２
        gskbn3 = pm.gskbn3                        '集計用区分３
        ' The key joins the 4-digit year of gﾈﾝﾄﾞ, the yyyyMM of gﾈﾝｹﾞﾂ, the prefecture number
        ' padded to 2 digits, the insurer number padded to 3 and gdiv padded to 2, giving
        ' 4+6+2+3+2 = 17 characters. Padding only widens: insurer 5 becomes "005", but 1234 stays
        ' "1234" and makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '更新チェック用キーの取得
        If Session("UpdChk") IsNot Nothing Then
            ' If Session holds no pair, gupdchk is left untouched; Data_Update writes both element
            ' 0 and element 1, so an array must be in place by then.
            gupdchk = Session("UpdChk")
        End If

        ' Everything in this block runs only on the first request, so a postback does not reload
        ' the record over what the user typed.
        If Not (IsPostBack) Then

            '戻るボタン押下時処理(ブラウザの戻る対策）
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            '処理年月がロックされている場合は、更新ボタンは使用不可とする
            If pm.gLock = 1 Then
                ''↑使用できるのは更新と戻るボタンのみ
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '初期表示
            NENDO.Visible = False
            ' These boxes are shown but cannot be typed in, and the first-focus search at the end
            ' of this block passes over them.
            J0001.ReadOnly = True
            J0013.ReadOnly = True
            J0018.ReadOnly = True
            J0019.ReadOnly = True
            J0021.ReadOnly = True
            J0022.ReadOnly = True
            J0023.ReadOnly = True
            J0025.ReadOnly = True
            J0026.ReadOnly = True
            J0027.ReadOnly = True
            J0028.ReadOnly = True
            J0029.ReadOnly = True
            J0033.ReadOnly = True
            J0038.ReadOnly = True
            J0039.ReadOnly = True
            J0041.ReadOnly = True
            J0042.ReadOnly = True
            J0043.ReadOnly = True
            J0045.ReadOnly = True
            J0046.ReadOnly = True
            J0047.ReadOnly = True
            J0048.ReadOnly = True
            J0049.ReadOnly = True
            J0053.ReadOnly = True
            J0058.ReadOnly = True
            J0059.ReadOnly = True
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0073.ReadOnly = True
            J0078.ReadOnly = True
            J0079.ReadOnly = True
            J0081.ReadOnly = True
            J0082.ReadOnly = True
            J0083.ReadOnly = True
            J0085.ReadOnly = True
            J0086.ReadOnly = True
            J0088.ReadOnly = True
            J0089.ReadOnly = True
            J0093.ReadOnly = True
            J0098.ReadOnly = True
            J0099.ReadOnly = True
            J0101.ReadOnly = True
            J0102.ReadOnly = True
            J0103.ReadOnly = True
            J0105.ReadOnly = True
            J0106.ReadOnly = True
            J0108.ReadOnly = True
            J0109.ReadOnly = True
            J0113.ReadOnly = True
            J0118.ReadOnly = True
            J0119.ReadOnly = True
            J0121.ReadOnly = True
            J0122.ReadOnly = True
            J0133.ReadOnly = True
            J0138.ReadOnly = True
            J0139.ReadOnly = True
            J0143.ReadOnly = True
            J0148.ReadOnly = True
            J0149.ReadOnly = True
            J0151.ReadOnly = True
            J0152.ReadOnly = True
            J0163.ReadOnly = True
            J0168.ReadOnly = True
            J0169.ReadOnly = True
            J0173.ReadOnly = True
            J0178.ReadOnly = True
            J0179.ReadOnly = True
            J0181.ReadOnly = True
            J0182.ReadOnly = True
            J0191.ReadOnly = True
            J0192.ReadOnly = True
            J0193.ReadOnly = True

            '入力項目にフォーカスが当たった時、テキストを全選択にする
            J0001.Attributes.Add("onfocus", "this.select();")
            ' Read-only boxes get the handler too, so their values can still be selected on focus;
            ' in an editable box, typing replaces the whole value.
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0016.Attributes.Add("onfocus", "this.select();")
            J0017.Attributes.Add("onfocus", "this.select();")
            J0018.Attributes.Add("onfocus", "this.select();")
            J0019.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0025.Attributes.Add("onfocus", "this.select();")
            J0026.Attributes.Add("onfocus", "this.select();")
            J0027.Attributes.Add("onfocus", "this.select();")
            J0028.Attributes.Add("onfocus", "this.select();")
            J0029.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0033.Attributes.Add("onfocus", "this.select();")
            J0035.Attributes.Add("onfocus", "this.select();")
            J0036.Attributes.Add("onfocus", "this.select();")
            J0037.Attributes.Add("onfocus", "this.select();")
            J0038.Attributes.Add("onfocus", "this.select();")
            J0039.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0043.Attributes.Add("onfocus", "this.select();")
            J0045.Attributes.Add("onfocus", "this.select();")
            J0046.Attributes.Add("onfocus", "this.select();")
            J0047.Attributes.Add("onfocus", "this.select();")
            J0048.Attributes.Add("onfocus", "this.select();")
            J0049.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0055.Attributes.Add("onfocus", "this.select();")
            J0056.Attributes.Add("onfocus", "this.select();")
            J0057.Attributes.Add("onfocus", "this.select();")
            J0058.Attributes.Add("onfocus", "this.select();")
            J0059.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0075.Attributes.Add("onfocus", "this.select();")
            J0076.Attributes.Add("onfocus", "this.select();")
            J0078.Attributes.Add("onfocus", "this.select();")
            J0079.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0085.Attributes.Add("onfocus", "this.select();")
            J0086.Attributes.Add("onfocus", "this.select();")
            J0088.Attributes.Add("onfocus", "this.select();")
            J0089.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0095.Attributes.Add("onfocus", "this.select();")
            J0096.Attributes.Add("onfocus", "this.select();")
            J0098.Attributes.Add("onfocus", "this.select();")
            J0099.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0103.Attributes.Add("onfocus", "this.select();")
            J0105.Attributes.Add("onfocus", "this.select();")
            J0106.Attributes.Add("onfocus", "this.select();")
            J0108.Attributes.Add("onfocus", "this.select();")
            J0109.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0113.Attributes.Add("onfocus", "this.select();")
            J0115.Attributes.Add("onfocus", "this.select();")
            J0116.Attributes.Add("onfocus", "this.select();")
            J0118.Attributes.Add("onfocus", "this.select();")
            J0119.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0135.Attributes.Add("onfocus", "this.select();")
            J0136.Attributes.Add("onfocus", "this.select();")
            J0137.Attributes.Add("onfocus", "this.select();")
            J0138.Attributes.Add("onfocus", "this.select();")
            J0139.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0143.Attributes.Add("onfocus", "this.select();")
            J0145.Attributes.Add("onfocus", "this.select();")
            J0146.Attributes.Add("onfocus", "this.select();")
            J0147.Attributes.Add("onfocus", "this.select();")
            J0148.Attributes.Add("onfocus", "this.select();")
            J0149.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")
            J0161.Attributes.Add("onfocus", "this.select();")
            J0162.Attributes.Add("onfocus", "this.select();")
            J0163.Attributes.Add("onfocus", "this.select();")
            J0165.Attributes.Add("onfocus", "this.select();")
            J0166.Attributes.Add("onfocus", "this.select();")
            J0167.Attributes.Add("onfocus", "this.select();")
            J0168.Attributes.Add("onfocus", "this.select();")
            J0169.Attributes.Add("onfocus", "this.select();")
            J0171.Attributes.Add("onfocus", "this.select();")
            J0172.Attributes.Add("onfocus", "this.select();")
            J0173.Attributes.Add("onfocus", "this.select();")
            J0175.Attributes.Add("onfocus", "this.select();")
            J0176.Attributes.Add("onfocus", "this.select();")
            J0177.Attributes.Add("onfocus", "this.select();")
            J0178.Attributes.Add("onfocus", "this.select();")
            J0179.Attributes.Add("onfocus", "this.select();")
            J0181.Attributes.Add("onfocus", "this.select();")
            J0182.Attributes.Add("onfocus", "this.select();")
            J0191.Attributes.Add("onfocus", "this.select();")
            J0192.Attributes.Add("onfocus", "this.select();")
            J0193.Attributes.Add("onfocus", "this.select();")


            '年度見出し
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' NENDO stays hidden although its text is set, matching the Visible = False above; the
            ' visible heading is 見出し.
            NENDO.Visible = False

            '見出セット
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象給付費算出表"

            '画面見出し項目の表示
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The filter strings join the padded codes with no quoting, so they hold only digits
            ' from the "00" and "000" numeric formats; prefecture 1 gives "TCD = 01".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer filter uses both codes; codes 1 and 5 give "HCD = 005 and TCD = 01".
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'データセット
            Call Data_Set()

            '入力可能な最初のテキストボックスを選択状態にする
            For Each ctl As Object In Page.Controls
                ' Only direct children of top-level page controls are searched, so a TextBox
                ' nested any deeper is never picked.
                For Each c As Object In ctl.Controls
                    ' Comparing the full type name matches TextBox exactly, so a control of a
                    ' class derived from TextBox is skipped.
                    If c.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If c.Visible = True And c.ReadOnly = False Then
                            c.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If

    End Sub
#End Region

#Region "Data_Set"

    ''' <summary>
    ''' Data_Set:データの表示(オープン処理)
    ''' </summary>
    Private Function Data_Set() As Boolean

        'ADOオブジェクトの宣言
        Dim ｄｒ As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db As New OdbcDbIf
        ' rc stays False unless the read finishes without an exception.
        Dim rc As Boolean = False
        '=========================================================================================
        'SQL文の作成
        '=========================================================================================
        sql = Sql_Select_Set()

        Try
            db.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)            'ODBCデータソースへ接続

            ｄｒ = db.ExecuteSql2(sql, -1)                             'オープン！
            ' Only the first row is read; any further rows are ignored, and with no rows Gamen_Set
            ' is not called at all.
            If ｄｒ.HasRows = True Then                           'レコード有りの場合
                ｄｒ.Read()
                Call Gamen_Set(ｄｒ)                              '画面項目へのデータセット
            End If

            ' True is returned whether or not a row was found; an empty result only leaves the
            ' screen items unfilled.
            rc = True
        Catch ex As Exception
            ' Errors surface as a JMsgBox message and a False result; nothing is rethrown, unlike
            ' the overload that takes a connection.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' Runs on success and failure alike; the Nothing test covers a failure in Connect or
            ' ExecuteSql2 before the reader was assigned, and the reader is disposed before
            ' Disconnect.
            If Not ｄｒ Is Nothing Then ｄｒ.Dispose()
            db.Disconnect()                                     'ODBCデータソース切断
        End Try

        Return rc
    End Function

    ''' <summary>
    ''' Data_Set:データの表示(オープン処理) -- 連続する処理でODBCデータソースを解放していない場合
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        'ADOオブジェクトの宣言
        Dim ｄｒ As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim rc As Boolean = False

        ' mn is the running method's name, "Data_Set", used only in the error log line.
        Dim mn As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '=========================================================================================
        'SQL文の作成
        '=========================================================================================
        sql = Sql_Select_Set()

        ' The caller owns the connection: this overload neither connects nor disconnects, so it
        ' can run inside a connection or transaction the caller already holds.
        Try
            ｄｒ = db.ExecuteSql2(sql, -1)                             'オープン！
            If ｄｒ.HasRows = True Then                           'レコード有りの場合
                ｄｒ.Read()
                Call Gamen_Set(ｄｒ)                              '画面項目へのデータセット
            End If

            ｄｒ.Dispose()
            rc = True
        Catch ex As Exception
            ' With no Finally block the reader is disposed on each path separately, here on error
            ' and after the read on success.
            If ｄｒ IsNot Nothing Then ｄｒ.Dispose()
            Dim host As String = System.Web.HttpContext.Current.Request.UserHostAddress()
            Dim brws As String = Request.Browser.Browser + Request.Browser.Version
            'エラー内容をログに出力する
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host, brws, guserid, "J0801画", mn, ex.Source, ex.Message))
            ' Rethrowing hands the failure to the caller, which still holds the open connection
            ' and decides what to do with it.
            Throw ex
        End Try

        Return rc
    End Function
#End Region

#Region "Data_Update"
    ''' <summary>
    ''' Data_Update:データ更新処理
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim sql As String = ""
        Dim db As New OdbcDbIf
        Dim rc As Integer
        ' tran marks that a connection is open and a transaction has been requested; the Catch
        ' rolls back and disconnects only when it is True, so a failure in Connect skips both.
        Dim tran As Boolean = False
        Dim updcnt As Boolean = False
        Dim nw As New DateTime

        '更新チェック用キーにセット(yyyy/MM/dd HH:mm:ss fff )
        nw = DateTime.Now
        ' The stamp is the 19 characters of "yyyy/MM/dd HH:mm:ss" with the millisecond count
        ' appended padded to 3 digits and with no space, then cut to 20 characters. Only the first digit of
        ' the millisecond count survives. For example, 10:15:30 and 457 ms gives "…10:15:30457",
        ' kept as "…10:15:304"; 7 ms keeps "…10:15:300". Millisecond always adds at least one
        ' digit, so the string is never shorter than 20 and Substring cannot fail.
        gupdchk(0) = nw.ToString("yyyy/MM/dd HH:mm:ss") & nw.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)                       'yyyy/MM/dd HH:mm:ss fff  （大文字のＨは２４時間単位）

        ' gupdchk(0) holds the new stamp before the UPDATE text is built and keeps it even if the
        ' update fails, while gupdchk(1) and Session change only after success.
        Try

            db.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)              'ODBCデータソースへ接続
            ' tran is set before BeginTransaction, so a failure inside BeginTransaction still
            ' leads to RollbackTransaction and Disconnect in the Catch.
            tran = True                                         'トランザクション開始
            db.BeginTransaction()

            '=======================================================================
            ' UPDATE文の作成
            '=======================================================================
            sql = Sql_Update_Set_01()
            rc = db.ExecuteSql5(sql, -1)
            ' An rc of 0 is treated as another user having changed the record first; the thrown
            ' message goes through the Catch, so the transaction is rolled back and the user is
            ' told to return to the menu.
            If rc = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'コミット
            db.CommitTransaction()

            ' Disconnect is called here on success and in the Catch on failure, as there is no
            ' Finally.
            db.Disconnect()                                     'ODBCデータソース切断

            '更新チェック用キーの入れ替え（登録ボタン後のチェックボタン押下時用）
            gupdchk(1) = gupdchk(0)
            ' After success both slots hold the same new stamp, and the pair is stored back so the
            ' next request's Page_Load reads it from Session.
            Session("UpdChk") = gupdchk

            updcnt = True

        Catch ex As Exception
            If tran = True Then
                db.RollbackTransaction()                              'ロールバック
                db.Disconnect()                                       'ODBCデータソース切断
            End If
            ' The caller sees no exception, only this message and a False result.
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try


        Return updcnt
    End Function


    ''' <summary>
    ''' Data_Update:データ更新処理
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim sql As String = ""
        Dim rc As Integer
        Dim updcnt As Boolean = False
        Dim nw As New DateTime

        ' This overload makes no transaction calls and no Disconnect; the caller holding db opens,
        ' commits or rolls back around it.
        Dim mn As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新チェック用キーにセット(yyyy/MM/dd HH:mm:ss fff )
        nw = DateTime.Now
        ' Same 20-character stamp as the other overload: the date and time to the second plus the
        ' first digit of the 3-digit millisecond count. It needs gupdchk loaded from Session with at least
        ' two elements.
        gupdchk(0) = nw.ToString("yyyy/MM/dd HH:mm:ss") & nw.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)                       'yyyy/MM/dd HH:mm:ss fff  （大文字のＨは２４時間単位）

        Try

            '=======================================================================
            ' UPDATE文の作成
            '=======================================================================
            sql = Sql_Update_Set_01()
            rc = db.ExecuteSql5(sql, -1)
            ' A zero rc is the same another-user case as in the other overload, but here it is
            ' logged and rethrown to the caller.
            If rc = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新チェック用キーの入れ替え（登録ボタン後のチェックボタン押下時用）
            gupdchk(1) = gupdchk(0)
            ' Session is written before the caller's commit or rollback, which happen outside this
            ' method.
            Session("UpdChk") = gupdchk

            updcnt = True

        Catch ex As Exception
            Dim host As String = System.Web.HttpContext.Current.Request.UserHostAddress()
            Dim brws As String = Request.Browser.Browser + Request.Browser.Version
            'エラー内容をログに出力する
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host, brws, guserid, "J0801画", mn, ex.Source, ex.Message))
            ' On any error, the zero-row case included, gupdchk(1) and Session are left as they
            ' were, and the exception goes on to the caller.
            Throw ex
        End Try

        Return updcnt
    End Function
#End Region

End Class
