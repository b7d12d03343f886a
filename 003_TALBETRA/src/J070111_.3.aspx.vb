' Code-behind for a page that shows one record from a select query in a large set of text boxes
' and writes it back with a single update statement. Page_Load first requires the shared parameter
' object in session and copies its values into page fields on every request. On the first request
' only, it sets read-only flags, focus handlers and header texts, then loads the record through
' Data_Set. Data_Set and Data_Update each come in two forms: one opens and closes its own ODBC
' connection and reports errors with JMsgBox, and the other works on a connection passed in by the
' caller, logs errors and rethrows them. Data_Update stamps gupdchk(0) with the current time and
' treats zero affected rows as a conflict. Only on success does it copy the stamp to gupdchk(1)
' and store the array back in session.
Imports System.Data.Odbc
Imports System.Reflection
Imports System.Web
Partial Public Class J070111画
    Inherits System.Web.UI.Page

    '-------------------------------------------------------------------------------
    ' ページロード
    '-------------------------------------------------------------------------------
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        'セッションタイムアウトチェック
        If Session("Param") Is Nothing Then
            ' The single-argument Response.Redirect ends the current response, so the rest of
            ' Page_Load runs only when the session still holds the parameter object.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm is the parameter object kept in session, and every g-prefixed field below is read
            ' again from it on each request, postbacks included.
            pm = Session("Param")
        End If

        '引き継ぎデータを変数に設定
        guserid = pm.guserid                    'ユーザーＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ          '保健者番号
        ' gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ are formatted below with date patterns such as "yyyyMM" and "yyyyMMdd",
        ' while the codes are formatted with digit padding.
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

        ' Joins five padded pieces: the year of gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ as yyyyMM, and the two codes and
        ' gdiv zero-padded to 2, 3 and 2 digits. For example, a gﾈﾝﾄﾞ in 2023, a gﾈﾝｹﾞﾂ in April
        ' 2023, codes 5 and 12 and gdiv 1 give "2023"+"202304"+"05"+"012"+"01" =
        ' "20232023040501201", which is 17 characters. A code wider than its padding makes the key
        ' longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
       gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
       gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
       gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
       gdiv.ToString("d2")
        '更新チェック用に押された時間をセッションから取得
        If Session("UpdChk") IsNot Nothing Then gupdchk = CType(Session("UpdChk"), String())

        ' Everything in this block runs only on the first request for the page and not on
        ' postbacks, so the record is loaded from the database once per visit.
        If IsPostBack = False Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            'アクセス制御
            If pm.gLock = 1 Then '読み取り専用はボタン制御
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If


            ' KBN and NENDO are hidden, and the listed J boxes become read-only. J boxes that get
            ' the focus handler below but are missing from this list, such as J0011, J0012 and
            ' J0014, are not made read-only here.
            KBN.ReadOnly = True
            KBN.Visible = False
            NENDO.Visible = False
            J0001.ReadOnly = True
            J0013.ReadOnly = True
            J0018.ReadOnly = True
            J0019.ReadOnly = True
            J0021.ReadOnly = True
            J0022.ReadOnly = True
            J0023.ReadOnly = True
            J0024.ReadOnly = True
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
            J0044.ReadOnly = True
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
            J0063.ReadOnly = True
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
            J0123.ReadOnly = True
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

            ' Selecting the whole text on focus lets a typed value replace the old one at once.
            ' The handler is also attached to read-only boxes, where it only highlights the text.
            KBN.Attributes.Add("onfocus", "this.select();")
            J0001.Attributes.Add("onfocus", "this.select();")
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0014.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0016.Attributes.Add("onfocus", "this.select();")
            J0017.Attributes.Add("onfocus", "this.select();")
            J0018.Attributes.Add("onfocus", "this.select();")
            J0019.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0024.Attributes.Add("onfocus", "this.select();")
            J0025.Attributes.Add("onfocus", "this.select();")
            J0026.Attributes.Add("onfocus", "this.select();")
            J0027.Attributes.Add("onfocus", "this.select();")
            J0028.Attributes.Add("onfocus", "this.select();")
            J0029.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0033.Attributes.Add("onfocus", "this.select();")
            J0034.Attributes.Add("onfocus", "this.select();")
            J0035.Attributes.Add("onfocus", "this.select();")
            J0036.Attributes.Add("onfocus", "this.select();")
            J0037.Attributes.Add("onfocus", "this.select();")
            J0038.Attributes.Add("onfocus", "this.select();")
            J0039.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0043.Attributes.Add("onfocus", "this.select();")
            J0044.Attributes.Add("onfocus", "this.select();")
            J0045.Attributes.Add("onfocus", "this.select();")
            J0046.Attributes.Add("onfocus", "this.select();")
            J0047.Attributes.Add("onfocus", "this.select();")
            J0048.Attributes.Add("onfocus", "this.select();")
            J0049.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0054.Attributes.Add("onfocus", "this.select();")
            J0055.Attributes.Add("onfocus", "this.select();")
            J0056.Attributes.Add("onfocus", "this.select();")
            J0057.Attributes.Add("onfocus", "this.select();")
            J0058.Attributes.Add("onfocus", "this.select();")
            J0059.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0063.Attributes.Add("onfocus", "this.select();")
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
            J0123.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0134.Attributes.Add("onfocus", "this.select();")
            J0135.Attributes.Add("onfocus", "this.select();")
            J0136.Attributes.Add("onfocus", "this.select();")
            J0137.Attributes.Add("onfocus", "this.select();")
            J0138.Attributes.Add("onfocus", "this.select();")
            J0139.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0143.Attributes.Add("onfocus", "this.select();")
            J0144.Attributes.Add("onfocus", "this.select();")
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

            'ヘッダー部の設定
            ' 年度(実行時＝初期表示時)
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' NENDO was already hidden above, so its text is set here but not displayed.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象給付費算出表"
            ' TCD and HCD are padded to 2 and 3 digits, and those padded strings are concatenated
            ' directly into the condition text passed to cm.Refer.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The HNM lookup condition uses both HCD and TCD, so the same HCD under a different
            ' TCD gives a different row.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'データを取得する
            Data_Set()

            '入力可能な最初のテキストボックスにフォーカスを合わせる
            For Each objControls As Object In Me.Page.Controls
                ' Only two levels are walked: the page's direct children and their direct
                ' children. Text boxes nested deeper are never considered.
                For Each objControl As Object In objControls.Controls
                    ' The exact type name is compared, so a class derived from TextBox does not
                    ' match. Visible, ReadOnly and Focus are late bound on Object.
                    If objControl.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If objControl.Visible = True And objControl.ReadOnly = False Then
                            objControl.Focus()
                            ' Exit For leaves only the inner loop, so the outer loop goes on to
                            ' the next top-level control and can make one more Focus call per
                            ' container.
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

    End Sub
    '-------------------------------------------------------------------------------
    ' データを取得し、画面にセットします
    '-------------------------------------------------------------------------------
    Private Function Data_Set() As Boolean
        ' Opens its own connection, reads only the first row of the query from Sql_Select_Set and
        ' hands it to Gamen_Set. An empty result leaves the screen as it was and still returns
        ' True.
        Dim objReader As OdbcDataReader = Nothing       'DBReaderオブジェクト
        Dim strSQL As String = ""                       'SQL文編集領域
        Dim objDbCls As New OdbcDbIf                    'DB操作クラスのインスタンス作成
        Dim blnConn As Boolean = False

        ' The result stays False unless every step in the Try completes, so any exception ends
        ' with False after the message.
        Data_Set = False

        '**************************
        ' データを検索し、表示する
        '**************************
        strSQL = Sql_Select_Set()

        Try
            objDbCls.Connect("kokuho", "kokuho", "<db-password>", -1)              'DB接続
            ' blnConn is set only after Connect returns, so a failed connect skips Disconnect in
            ' the Catch.
            blnConn = True
            objReader = objDbCls.ExecuteSql2(strSQL, -1)            'データ取得依頼
            '読込んだデータを画面にセットする
            If objReader.HasRows Then
                ' Read is called once, so if the query returns several rows only the first one
                ' reaches the screen.
                objReader.Read()                                                'レコード読込み
                Gamen_Set(objReader)                                            '読込んだデータを画面にセットする
            End If

            Call objDbCls.Disconnect()                                    'DB切断
            Call objReader.Dispose()                                        'オブジェクト廃棄

            Data_Set = True

        Catch ex As Exception
            '例外が発生した時の処理
            If objReader IsNot Nothing Then objReader.Dispose()
            If blnConn Then objDbCls.Disconnect()
            ' The error is shown through JMsgBox labelled "Data_Set" and is not rethrown, so the
            ' caller sees only the False result.
            Call JMsgBox("Data_Set", ex.Message)
        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' データを取得し、画面にセットします(トランザクション対応)
    '-------------------------------------------------------------------------------
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        ' Uses the caller's connection and never connects, disconnects or touches a transaction,
        ' because those belong to the caller.
        Dim objReader As OdbcDataReader = Nothing       'DBReaderオブジェクト
        Dim strSQL As String = ""                       'SQL文編集領域
        Dim strPath As String
        Dim strMethod As String


        Data_Set = False
        ' GetCurrentMethod.Name yields "Data_Set", the method name written to the error log.
        strMethod = MethodBase.GetCurrentMethod.Name
        '**************************
        ' データを検索し、表示する
        '**************************
        strSQL = Sql_Select_Set()

        Try
            ' Like the other overload, only the first row of the result is read and shown, and an
            ' empty result still returns True.
            objReader = db.ExecuteSql2(strSQL, -1)            'データ取得依頼
            '読込んだデータを画面にセットする
            If objReader.HasRows Then
                objReader.Read()                                                '読込んだレコードを画面にセットする
                Gamen_Set(objReader)
            End If

            Call objReader.Dispose()                                        'オブジェクト廃棄

            Data_Set = True

        Catch ex As Exception
            '例外が発生した時の処理
            strPath = HttpContext.Current.Request.UserHostAddress 'IPアドレス取得
            Dim strBrowser As String 'ブラウザ情報
            strBrowser = Request.Browser.Browser + Request.Browser.Version
            ' The log line fills cm.ErrorLogMessageFormat in this order: client address, browser
            ' name plus version, guserid, page name, method name, exception source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strPath, strBrowser, guserid, "J070111画", strMethod, ex.Source, ex.Message))
            If objReader IsNot Nothing Then objReader.Dispose()
            ' The exception is rethrown after logging so the caller can roll back. Unlike the
            ' other overload, no message is shown to the user here.
            Throw ex '例外をスロー
        End Try
    End Function

    '-------------------------------------------------------------------------------
    ' データを更新します
    '-------------------------------------------------------------------------------
    Private Function Data_Update() As Boolean

        ' 変数宣言
        Dim strSQL As String = ""                       'SQL文編集領域
        ' Owns the whole unit of work: connect, begin, update, commit or roll back, and
        ' disconnect, all within this call.
        Dim objDbCls As New OdbcDbIf                    'DB操作クラス
        Dim intCnt As Integer = 0
        Dim blnTran As Boolean = False

        ' The result stays False on every path that reaches the Catch, including the zero-row
        ' conflict.
        Data_Update = False

        '更新値をセット
        Dim CurrentDateTime As Date = Date.Now
        ' gupdchk(0) gets the new stamp before Sql_Update_Set_01 is called. gupdchk(1) keeps its
        ' earlier value until the update commits.
        gupdchk(0) = CurrentDateTime.ToString("yyyy/MM/dd HH:mm:ss") & CurrentDateTime.Millisecond.ToString("000")
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the millisecond with
        ' zero padding to 3 digits. Cutting it to 20 characters keeps the seconds plus the leading digit of
        ' the millisecond. For example, 7 ms and 45 ms give "…:ss0", while 456 ms gives
        ' "…:ss4". The string is always at least 20 characters long, so the cut cannot fail.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        '更新処理
        Try
            Call objDbCls.Connect("kokuho", "kokuho", "<db-password>", -1)         'DB接続
            ' blnTran is set right after Connect, so any later failure, including one in
            ' BeginTransaction, triggers rollback and disconnect in the Catch. A failure inside
            ' Connect triggers neither.
            blnTran = True
            objDbCls.BeginTransaction()
            strSQL = Sql_Update_Set_01()
            intCnt = objDbCls.ExecuteSql5(strSQL, -1)
            ' Zero affected rows is treated as another user having processed the data first. The
            ' thrown message goes to the Catch, which rolls back and shows it.
            If intCnt = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            Call objDbCls.CommitTransaction()
            Call objDbCls.Disconnect()
            ' Only after the commit does gupdchk(1) take the new stamp and the array go back to
            ' session. A failed update therefore leaves gupdchk(1) and the session entry
            ' unchanged.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            If blnTran Then
                ' Rollback and disconnect happen only when a connection was made; the user then
                ' sees the message through JMsgBox and the method returns False.
                objDbCls.RollbackTransaction()
                objDbCls.Disconnect()
            End If
            '例外が発生した時の処理
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function
    '-------------------------------------------------------------------------------
    ' データを更新します（トランザクション対応）
    '-------------------------------------------------------------------------------
    Private Function Data_Update(db As OdbcDbIf) As Boolean

        ' 変数宣言
        Dim strSQL As String = ""                       'SQL文編集領域
        ' Runs the update on the caller's connection and transaction without committing or rolling
        ' back. A conflict or error is logged and rethrown so the caller can decide.
        Dim strPath As String
        Dim strMethod As String


        Data_Update = False
        ' Gives "Data_Update" for the log line, the same name as the other overload.
        strMethod = MethodBase.GetCurrentMethod.Name

        '更新値をセット
        Dim CurrentDateTime As Date = Date.Now
        gupdchk(0) = CurrentDateTime.ToString("yyyy/MM/dd HH:mm:ss") & CurrentDateTime.Millisecond.ToString("000")
        ' The stamp is cut to 20 characters exactly as in the other overload.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        '更新処理
        Try
            strSQL = Sql_Update_Set_01()
            ' Zero affected rows throws the same conflict message, which the Catch logs like any
            ' other error before rethrowing.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The stamp is copied to gupdchk(1) and stored in session as soon as the statement
            ' affects rows, without waiting for the caller's commit.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            '例外が発生した時の処理
            strPath = HttpContext.Current.Request.UserHostAddress 'IPアドレス取得
            Dim strBrowser As String 'ブラウザ情報
            strBrowser = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strPath, strBrowser, guserid, "J070111画", strMethod, ex.Source, ex.Message))
            ' Rethrows after logging, leaving rollback and any message to the user to the caller.
            Throw ex        '例外をスロー

        End Try

    End Function

End Class
