' Shows and saves one JISY062 row of yearly figures, chosen by fiscal year, prefecture number,
' insurer number and division. Every request first rebuilds the page fields from Session("Param").
' On the first load, Data_Set reads the row through Sql_Select_Set, and Gamen_Set fills the text
' boxes and keeps the row's UPDCHK stamp in gupdchk, which is carried between postbacks in
' Session("UpdChk"). The register button runs Gamen_Check and then, in one transaction,
' Data_Update(db), ClsKousin and Data_Set(db). The update only succeeds while the stored stamp
' still matches. The check button runs ClsCheck and opens an error print window, and the back
' button either logs a finished entry or deletes the row before redirecting to the menu.
Imports System.Data.Odbc

Public Class J0502H画
    Inherits System.Web.UI.Page

    ''--
    Dim guserid As String
    ''' <summary>
    ''' Every field below is rebuilt from Session("Param") on each request, because the page object
    ''' does not survive between postbacks.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Fiscal year. It goes into the lookup key, the PDF name and the NENDO condition of every SQL
    ''' statement here, where VB's default Date-to-String conversion turns it into text.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String

    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    ''' <summary>
    ''' Built in Page_Load as 17 characters: 4-digit year, yyyyMM, 2-digit prefecture, 3-digit
    ''' insurer and 2-digit division. For example, prefecture 5, insurer 42 and division 2 add "05",
    ''' "042" and "02" after the six date digits.
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' Holds the concurrency stamps. Index 0 is the new stamp being written, or empty when none is
    ''' pending. Index 1 is the stamp last read from or written to the row. Index 2 is only saved
    ''' and restored by the register button. The array is swapped for the session copy whenever one
    ''' exists.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Default value only. Page_Load replaces it with the session copy, and Data_Check writes it
    ''' back with a changed gikbn1.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Response.Redirect ends the request here, so none of the field copies below run without a
        ' session parameter.
        If Session("Param") Is Nothing Then                                ' セッションタイムアウトしている場合
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)     ' 呼び元画面から渡されたパラメータを取得する
        End If
        guserid = pm.guserid                                         ' ログインユーザId
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                        ' 都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                            ' 保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                          ' 年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv                                               ' メニュー用　１：社保、２：国保、３：後期
        gmenu = pm.gmenu

        gikbn1 = pm.gikbn1                                           ' 入力モード（実績用）
        gikbn2 = pm.gikbn2                                           ' 入力モード（支部用）
        gikbn3 = pm.gikbn3                                           ' 入力モード（事務局用）
        gskbn1 = pm.gskbn1                                           ' 処理区分（事務局・支部・実績用）
        gskbn2 = pm.gskbn2                                           ' 処理区分（事務局・支部用）
        gskbn3 = pm.gskbn3                                           ' 処理区分（事務局用）

        ' キー情報作成
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        ' Gamen_Set stored the stamps in session on the first load. Restoring them here lets a
        ' later register postback put the right UPDCHK value into the WHERE clause.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Only the first load sets up controls and reads the database. Postbacks keep the posted
        ' and view-state values.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' Locked data becomes view-only. With an empty OnClientClick the back button needs no
            ' confirm, and 戻るボタン_Click redirects before doing any delete.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ''--初期処理
            NENDO.Visible = False            ''--年度
            ' These boxes are not editable and are not checked by Gamen_Check. Sql_Update_Set_01
            ' still parses their text, so it must stay the numeric text Gamen_Set put there.
            J0011.ReadOnly = True
            J0013.ReadOnly = True
            J0016.ReadOnly = True
            J0021.ReadOnly = True
            J0023.ReadOnly = True
            J0026.ReadOnly = True
            J0051.ReadOnly = True
            J0052.ReadOnly = True
            J0053.ReadOnly = True
            J0056.ReadOnly = True
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0063.ReadOnly = True
            J0066.ReadOnly = True
            J0073.ReadOnly = True
            J0083.ReadOnly = True
            J0093.ReadOnly = True
            J0103.ReadOnly = True
            見えない１.Attributes.Add("onfocus", "this.select();")
            ' The boxes given onfocus but not made read-only above are exactly the 16 that
            ' Gamen_Check validates.
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0016.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0026.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0056.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0063.Attributes.Add("onfocus", "this.select();")
            J0066.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0076.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0086.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0096.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0103.Attributes.Add("onfocus", "this.select();")
            J0106.Attributes.Add("onfocus", "this.select();")
            見えない２.Attributes.Add("onfocus", "this.select();")

            ' The era-year text is filled but left hidden. The visible heading uses the GetWarekiR
            ' form.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　" + "国民健康保険組合療養給付費補助金対象費用額算出表（補助表）"

            ''--都道府県
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The number is formatted as "00" text and then used as a numeric literal in the
            ' condition, so 5 gives "TCD = 05".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ''--保険者
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")


            ' If no row matches, the boxes keep their markup defaults and gupdchk(1) is not set
            ' from the database.
            Data_Set()

            '--フォーカスセット
            Dim ct As Object
            ' Only two levels are searched: the page's children and their children. The type is
            ' matched by its full name, so a class derived from TextBox would not count.
            For Each ct In Page.Controls
                Dim c As Object
                For Each c In ct.Controls
                    If c.GetType().ToString = "System.Web.UI.WebControls.TextBox" Then
                        If c.Visible = True And c.ReadOnly = False Then
                            ' Exit For leaves only the inner loop, so Focus can be called once for
                            ' each top-level container that holds an editable visible TextBox.
                            c.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens its own connection for the first-load read. It returns True even when no row was
    ''' found. On any exception it shows an alert and returns False, and the reader and connection
    ''' are released in Finally.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db As New OdbcDbIf                                                  ' データベース操作クラスのインスタンス化
        Dim blnReturn As Boolean = False                                        ' 関数戻り値

        sql = Sql_Select_Set()                                                  ' Selete文の編集

        Try
            ' Connection details are fixed in the code and repeated in every method that connects.
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)              ' データベースに接続
            dr = db.ExecuteSql2(sql, -1)                                        ' SQL文の実行（データセット取得）

            ' The WHERE clause pins one key, so only the first row is read.
            If dr.HasRows() Then                                                ' データが取得できた場合
                dr.Read()                                                       ' データリーダーから制御を移す
                Call Gamen_Set(dr)                                              ' 画面項目へ表示
            End If
            Data_Set = True
        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()                                                     ' データベースの切断
        End Try
    End Function

    ''' <summary>
    ''' Reads on the caller's connection, so inside the register transaction it sees the row just
    ''' updated. Errors are logged and rethrown so the caller can roll back instead of showing a
    ''' partial result.
    ''' </summary>
    Private Function Data_Set(ByVal db As TALBETRA.OdbcDbIf) As Boolean

        Dim dr As OdbcDataReader = Nothing                         ' Odbcデータリーダー
        Dim sql As String = ""                                              ' SQL文格納変数
        Dim blnReturn As Boolean = False                                    ' 関数戻り値
        Dim ThisPrc As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        sql = Sql_Select_Set()                                              ' Selete文の編集

        Try
            dr = db.ExecuteSql2(sql, -1)                                    ' SQL文の実行（データセット取得）

            If dr.HasRows() Then                                            ' データが取得できた場合
                dr.Read()                                                   ' データリーダーから制御を移す
                Call Gamen_Set(dr)                                          ' 画面項目へ表示    
            End If
            dr.Dispose()                                                    ' データリーダーの廃棄

            Data_Set = True
        Catch ex As Exception
            Dim strUserHost As String = System.Web.HttpContext.Current.Request.UserHostAddress   ' ユーザーのホストアドレスを取得
            Dim strUserBrowser As String = Request.Browser.Browser + Request.Browser.Version    ' ユーザーのブラウザー種類を取得
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strUserHost, strUserBrowser, guserid, "J0502H画", ThisPrc, ex.Source, ex.Message))  ' ログ出力

            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Works like the overload that takes db, but opens, commits and closes its own connection and
    ''' transaction. On failure it rolls back and shows an alert instead of rethrowing.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim sql As String = ""
        Dim db As New OdbcDbIf
        Dim intTrnCode As Boolean = False
        Dim blnReturn As Boolean = False

        'データ更新権チェック用の時刻セット
        Dim dt As DateTime = DateTime.Now
        ' The stamp is 19 characters of date and time followed by a 3-digit millisecond, before
        ' being cut to 20.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' Only the tenths digit survives. A Millisecond of 457 gives 22 characters and
        ' the cut keeps the "4"; a Millisecond of 7 also gives 22 characters and keeps the "0".
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)          ' データベースに接続
            ' Set before BeginTransaction so the Catch block knows a connection was opened and
            ' needs rollback and disconnect.
            intTrnCode = True                                               ' トランザクション開始フラグ設定

            db.BeginTransaction()                                           ' トランザクション開始
            ''--メインデータ更新
            sql = Sql_Update_Set_01()                                       ' Update文の編集
            ' The UPDATE also requires UPDCHK to equal gupdchk(1). A zero result therefore means
            ' the row was changed or removed since it was read, and the user is sent back to the
            ' menu.
            If db.ExecuteSql5(sql, -1) = 0 Then                             ' SQL文実行
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            db.CommitTransaction()                                          ' トランザクション終了
            db.Disconnect()                                                 ' データベースの切断
            ' After the commit, the new stamp is what the row holds, so a second save in the same
            ' visit matches it.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk                                     'Session再設定
            Data_Update = True
        Catch ex As Exception                                               ' 例外が発生した時の処理
            If intTrnCode Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Leaves the transaction to the caller. Success updates the session stamps, and any failure is
    ''' logged and rethrown so 登録ボタン_Click rolls everything back.
    ''' </summary>
    Private Function Data_Update(ByVal db As TALBETRA.OdbcDbIf) As Boolean

        Dim sql As String = ""                                              ' SQL文格納変数
        Dim blnReturn As Boolean = False                                    ' 関数戻り値
        Dim ThisPrc As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'データ更新権チェック用の時刻セット
        Dim dt As DateTime = DateTime.Now
        ' Same stamp rule as the other overload: 19 characters of date and time plus the first
        ' digit of the millisecond padded to 3 digits.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            sql = Sql_Update_Set_01()                                       ' Update文の編集
            ' The same zero-row test as the other overload. Here the exception goes up to the
            ' register handler.
            If db.ExecuteSql5(sql, -1) = 0 Then                             ' SQL文実行
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Index 0 is kept, so Sql_Update_Set_01 and later reads see the stamp that was just
            ' written.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk                                     'Session再設定
            Data_Update = True
        Catch ex As Exception                                               ' 例外が発生した時の処理
            Dim strUserHost As String = System.Web.HttpContext.Current.Request.UserHostAddress   ' ユーザーのホストアドレスを取得
            Dim strUserBrowser As String = Request.Browser.Browser + Request.Browser.Version    ' ユーザーのブラウザー種類を取得
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strUserHost, strUserBrowser, guserid, "J0502H画", ThisPrc, ex.Source, ex.Message))  ' ログ出力

            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Checks the stored data with ClsCheck, marks the related error labels and opens the error
    ''' print window. It returns True when the whole sequence runs. Any exception becomes an alert
    ''' and a False result, and the checker is always closed.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim cn As New ClsCheck
        Data_Check = False                                                      ' 関数戻り値

        ' The checker is opened and given the same key fields this page uses, before any of its
        ' checks run.
        cn.Open()
        cn.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                            ' 都道府県番号
        cn.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                                ' 保険者番号
        cn.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ                                              ' 年月
        cn.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ                                                ' 年月
        cn.gdiv = gdiv

        Try

            ''--エラー内容クリア
            J0011MK.Text = ""                ''--合計
            ' All 22 labels that the checks below can mark are cleared first, so a code that no
            ' longer fails leaves its labels blank.
            J0012MK.Text = ""                ''--合計
            J0013MK.Text = ""                ''--合計
            J0016MK.Text = ""                ''--合計
            J0021MK.Text = ""                ''--合計
            J0022MK.Text = ""                ''--合計
            J0023MK.Text = ""               ''--合計
            J0026MK.Text = ""                ''--合計
            J0032MK.Text = ""                ''--合計
            J0042MK.Text = ""                ''--合計
            J0051MK.Text = ""                ''--合計
            J0052MK.Text = ""                ''--合計
            J0053MK.Text = ""                ''--合計
            J0056MK.Text = ""                ''--合計
            J0061MK.Text = ""                ''--合計
            J0062MK.Text = ""                ''--合計
            J0063MK.Text = ""                ''--合計
            J0066MK.Text = ""                ''--合計
            J0072MK.Text = ""                ''--合計
            J0082MK.Text = ""                ''--合計
            J0092MK.Text = ""                ''--合計
            J0102MK.Text = ""                ''--合計

            ''--エラー項目配置
            cn.HJERR削()
            cn.HJERRW削()
            ' These four calls run in this order before any Exist lookup, so the lookups come
            ' after the check has run for this key.
            cn.J0502HCHK(0)
            cn.HJERR作(6)

            '-- 事業所数
            If cn.Exist(1, "EJ52201", "HJERR", "ERRCD", "正誤 = '×' ") Then         ' 2個以上エラー発生有り
                ' Code EJ52201 marks the second column of four rows. J0012MK is also marked by
                ' EJ52203, so either code can set it.
                J0012MK.Text = "ERR"        ''--小計
                J0032MK.Text = "ERR"        ''--小計
                J0072MK.Text = "ERR"      ''--小計
                J0092MK.Text = "ERR"        ''--小計
            End If

            ' 被保険者数
            If cn.Exist(1, "EJ52202", "HJERR", "ERRCD", "正誤 = '×' ") Then         ' 2個以上エラー発生有り
                ' Code EJ52202 marks the same four rows in their J00x2 counterpart labels.
                J0022MK.Text = "ERR"        ''--小計
                J0042MK.Text = "ERR"        ''--小計
                J0082MK.Text = "ERR"        ''--小計
                J0102MK.Text = "ERR"         ''--小計
            End If

            ' 計算
            If cn.Exist(1, "EJ52203", "HJERR", "ERRCD", "正誤 = '×' ") Then         ' 2個以上エラー発生有り
                ' Codes EJ52203 to EJ52206 each mark the four labels of one row: J001x, J002x,
                ' J005x and J006x in turn.
                J0011MK.Text = "ERR"        ''--合計
                J0012MK.Text = "ERR"        ''--合計
                J0013MK.Text = "ERR"        ''--合計
                J0016MK.Text = "ERR"        ''--合計
            End If

            '-- 事業所数
            If cn.Exist(1, "EJ52204", "HJERR", "ERRCD", "正誤 = '×' ") Then         ' 2個以上エラー発生有り
                J0021MK.Text = "ERR"        ''--合計
                J0022MK.Text = "ERR"        ''--合計
                J0023MK.Text = "ERR"        ''--合計
                J0026MK.Text = "ERR"        ''--合計
            End If

            '-- 事業所数
            If cn.Exist(1, "EJ52205", "HJERR", "ERRCD", "正誤 = '×' ") Then         ' 2個以上エラー発生有り
                J0051MK.Text = "ERR"        ''--合計
                J0052MK.Text = "ERR"        ''--合計
                J0053MK.Text = "ERR"        ''--合計
                J0056MK.Text = "ERR"        ''--合計
            End If

            '-- 事業所数
            If cn.Exist(1, "EJ52206", "HJERR", "ERRCD", "正誤 = '×' ") Then         ' 2個以上エラー発生有り
                J0061MK.Text = "ERR"        ''--合計
                J0062MK.Text = "ERR"        ''--合計
                J0063MK.Text = "ERR"        ''--合計
                J0066MK.Text = "ERR"        ''--合計
            End If

            ''--Chkリストボックス出力有

            pm.gikbn1 = 2
            ' The changed gikbn1 goes back into the session parameter. The print page can then
            ' read it, and this page reads it again as gikbn1 on the next request.
            Session("Param") = pm
            ' The print page is opened by a startup script once the response reaches the browser,
            ' not during this request.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True
        Catch ex As Exception
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Column aliases use the prefix tb1_, which Gamen_Set reads by name. All 34 figure columns
    ''' plus UPDCHK are selected.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        '----------------------------------------------------------------------
        '   機能      :  Selete文を編集する(データリーダー)
        '   返り値    :  Sql_Select_Set = SQL文      ;編集したＳＱＬ文
        '   機能説明  :  データリーダーのデータを取得するSQL文を編集する。
        '----------------------------------------------------------------------
        Sql_Select_Set = ""
        Dim Sql As String = ""
        '----- 編集開始 -----
        Sql = "select "
        Sql = Sql + " tb1.NENDO as tb1_NENDO"                                ' 年度
        Sql = Sql + ",tb1.TCD as tb1_TCD"                                ' 年度
        Sql = Sql + ",tb1.HCD as tb1_HCD"                                ' 年度

        Sql = Sql + ",tb1.J0012 as tb1_J0012"                        '
        Sql = Sql + ",tb1.J0022 as tb1_J0022"                        '

        Sql = Sql + ",tb1.J0032 as tb1_J0032"                        '
        Sql = Sql + ",tb1.J0042 as tb1_J0042"                        '

        Sql = Sql + ",tb1.J0071 as tb1_J0071"                        '
        Sql = Sql + ",tb1.J0072 as tb1_J0072"                        '
        Sql = Sql + ",tb1.J0081 as tb1_J0081"                        '
        Sql = Sql + ",tb1.J0082 as tb1_J0082"                        '

        Sql = Sql + ",tb1.J0091 as tb1_J0091"                        '
        Sql = Sql + ",tb1.J0092 as tb1_J0092"                        '

        Sql = Sql + ",tb1.J0101 as tb1_J0101"                        '
        Sql = Sql + ",tb1.J0102 as tb1_J0102"                        '

        Sql = Sql + ",tb1.J0076 as tb1_J0076"                        '
        Sql = Sql + ",tb1.J0086 as tb1_J0086"                        '
        Sql = Sql + ",tb1.J0096 as tb1_J0096"                        '
        Sql = Sql + ",tb1.J0106 as tb1_J0106"                        '

        Sql = Sql + ",tb1.J0011 as tb1_J0011"                        '
        Sql = Sql + ",tb1.J0013 as tb1_J0013"                        '
        Sql = Sql + ",tb1.J0016 as tb1_J0016"                        '


        Sql = Sql + ",tb1.J0021 as tb1_J0021"                        '
        Sql = Sql + ",tb1.J0023 as tb1_J0023"                        '
        Sql = Sql + ",tb1.J0026 as tb1_J0026"                        '

        Sql = Sql + ",tb1.J0051 as tb1_J0051"                        '
        Sql = Sql + ",tb1.J0052 as tb1_J0052"                        '
        Sql = Sql + ",tb1.J0053 as tb1_J0053"                        '
        Sql = Sql + ",tb1.J0056 as tb1_J0056"                        '

        Sql = Sql + ",tb1.J0061 as tb1_J0061"                        '
        Sql = Sql + ",tb1.J0062 as tb1_J0062"                        '
        Sql = Sql + ",tb1.J0063 as tb1_J0063"                        '
        Sql = Sql + ",tb1.J0066 as tb1_J0066"                        '


        Sql = Sql + ",tb1.J0073 as tb1_J0073"                        '
        Sql = Sql + ",tb1.J0083 as tb1_J0083"                        '
        Sql = Sql + ",tb1.J0093 as tb1_J0093"                        '
        Sql = Sql + ",tb1.J0103 as tb1_J0103"                        '



        Sql = Sql + ",tb1.UPDCHK as tb1_UPDCHK"

        Sql = Sql + " from JISY062 as tb1"


        ' NENDO, TCD, HCD and DIV are the same four conditions Sql_Update_Set_01 uses, so the row
        ' read is the row later updated.
        Sql = Sql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Sql = Sql + " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        Sql = Sql + " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ""
        ' A row is found only for insurer numbers 300 to 887 inclusive. Insurer 42, for example,
        ' yields no row and the page shows its defaults.
        Sql = Sql + " and  tb1.HCD between 300 and 887 "
        ' The numeric literal 01 compares equal to 1, which matches the "DIV = 1" used by the back
        ' button's delete.
        Sql = Sql + " and  tb1.DIV = 01"

        Sql = Sql + ";"
        '----- 編集終了 -----
        Sql_Select_Set = Sql
    End Function

    ''' <summary>
    ''' Fills all 34 boxes from the current reader row. NULL becomes "0", and other values are
    ''' grouped in threes, so 1234567 shows as "1,234,567" and 0 as "0".
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' IIf evaluates both branches, so String.Format also runs for a NULL column. Its result is
        ' discarded in that case.
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")       ''--合計
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")       ''--合計
        J0013.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")       ''--合計
        J0016.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")       ''--合計

        J0021.Text = IIf(Not IsDBNull(Rd("tb1_J0021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")       ''--合計        
        J0022.Text = IIf(Not IsDBNull(Rd("tb1_J0022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")       ''--合計
        J0023.Text = IIf(Not IsDBNull(Rd("tb1_J0023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")       ''--合計
        J0026.Text = IIf(Not IsDBNull(Rd("tb1_J0026")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")       ''--合計

        J0032.Text = IIf(Not IsDBNull(Rd("tb1_J0032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")       ''--合計

        J0042.Text = IIf(Not IsDBNull(Rd("tb1_J0042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")       ''--合計

        J0051.Text = IIf(Not IsDBNull(Rd("tb1_J0051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")       ''--合計
        J0052.Text = IIf(Not IsDBNull(Rd("tb1_J0052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")       ''--合計
        J0053.Text = IIf(Not IsDBNull(Rd("tb1_J0053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")       ''--合計
        J0056.Text = IIf(Not IsDBNull(Rd("tb1_J0056")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")       ''--合計

        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")       ''--合計
        J0062.Text = IIf(Not IsDBNull(Rd("tb1_J0062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")       ''--合計
        J0063.Text = IIf(Not IsDBNull(Rd("tb1_J0063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")      ''--合計
        J0066.Text = IIf(Not IsDBNull(Rd("tb1_J0066")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0066")), "0")      ''--合計


        J0071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")      ''--合計
        J0072.Text = IIf(Not IsDBNull(Rd("tb1_J0072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")      ''--合計
        J0073.Text = IIf(Not IsDBNull(Rd("tb1_J0073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")      ''--合計
        J0076.Text = IIf(Not IsDBNull(Rd("tb1_J0076")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0")      ''--合計

        J0081.Text = IIf(Not IsDBNull(Rd("tb1_J0081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")      ''--合計
        J0082.Text = IIf(Not IsDBNull(Rd("tb1_J0082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")      ''--合計
        J0083.Text = IIf(Not IsDBNull(Rd("tb1_J0083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")      ''--合計
        J0086.Text = IIf(Not IsDBNull(Rd("tb1_J0086")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0")      ''--合計

        J0091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")      ''--合計
        J0092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")      ''--合計
        J0093.Text = IIf(Not IsDBNull(Rd("tb1_J0093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")      ''--合計
        J0096.Text = IIf(Not IsDBNull(Rd("tb1_J0096")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")      ''--合計

        J0101.Text = IIf(Not IsDBNull(Rd("tb1_J0101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")      ''--合計
        J0102.Text = IIf(Not IsDBNull(Rd("tb1_J0102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")      ''--合計
        J0103.Text = IIf(Not IsDBNull(Rd("tb1_J0103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")      ''--合計
        J0106.Text = IIf(Not IsDBNull(Rd("tb1_J0106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0")      ''--合計


        ' 排他制御
        gupdchk(0) = ""
        ' Keeps the stamp just read and clears any pending one. The session copy lets the next
        ' postback send this value in the UPDATE's WHERE clause.
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk


        Return True
    End Function

    ''' <summary>
    ''' Validates and normalises the 16 editable boxes in a fixed order. Each box is changed from
    ''' full-width to half-width characters. Text that is not a decimal, including empty text,
    ''' becomes 0 and flags an error. Valid text is reformatted with grouping, so "１，２３４" becomes
    ''' "1,234".
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim val As Boolean = False
        Dim fcs As TextBox = Nothing

        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow, 0)                  ''--合計
        ' TryParse with default settings accepts group separators, a sign and surrounding spaces,
        ' which lets already formatted values pass again.
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = 0
            ' Only the first failing box is remembered for focus. Later failures are still reset
            ' to 0.
            If val = False Then
                val = True
                fcs = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        '-- 事業所別実施者数 
        J0022.Text = StrConv(J0022.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0022.Text, Nothing) Then
            J0022.Text = 0
            If val = False Then
                val = True
                fcs = J0022
            End If
        Else
            J0022.Text = String.Format("{0:###,###,###,##0}", CDec(J0022.Text))
        End If

        '-- 事業所別実施者数 
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If val = False Then
                val = True
                fcs = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If

        '-- 事業所別実施者数 
        J0042.Text = StrConv(J0042.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0042.Text, Nothing) Then
            J0042.Text = 0
            If val = False Then
                val = True
                fcs = J0042
            End If
        Else
            J0042.Text = String.Format("{0:###,###,###,##0}", CDec(J0042.Text))
        End If


        '-- 事業所別実施者数 
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If val = False Then
                val = True
                fcs = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If

        '-- 事業所別実施者数 
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If val = False Then
                val = True
                fcs = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If

        '-- 事業所別実施者数 
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If val = False Then
                val = True
                fcs = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If


        '-- 事業所別実施者数 
        J0081.Text = StrConv(J0081.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0081.Text, Nothing) Then
            J0081.Text = 0
            If val = False Then
                val = True
                fcs = J0081
            End If
        Else
            J0081.Text = String.Format("{0:###,###,###,##0}", CDec(J0081.Text))
        End If

        '-- 事業所別実施者数 
        J0082.Text = StrConv(J0082.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0082.Text, Nothing) Then
            J0082.Text = 0
            If val = False Then
                val = True
                fcs = J0082
            End If
        Else
            J0082.Text = String.Format("{0:###,###,###,##0}", CDec(J0082.Text))
        End If

        '-- 事業所別実施者数 
        J0086.Text = StrConv(J0086.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0086.Text, Nothing) Then
            J0086.Text = 0
            If val = False Then
                val = True
                fcs = J0086
            End If
        Else
            J0086.Text = String.Format("{0:###,###,###,##0}", CDec(J0086.Text))
        End If


        '-- 事業所別実施者数 
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If val = False Then
                val = True
                fcs = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If

        '-- 事業所別実施者数 
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If val = False Then
                val = True
                fcs = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If

        '-- 事業所別実施者数 
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If val = False Then
                val = True
                fcs = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If


        '-- 事業所別実施者数 
        J0101.Text = StrConv(J0101.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0101.Text, Nothing) Then
            J0101.Text = 0
            If val = False Then
                val = True
                fcs = J0101
            End If
        Else
            J0101.Text = String.Format("{0:###,###,###,##0}", CDec(J0101.Text))
        End If

        '-- 事業所別実施者数 
        J0102.Text = StrConv(J0102.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0102.Text, Nothing) Then
            J0102.Text = 0
            If val = False Then
                val = True
                fcs = J0102
            End If
        Else
            J0102.Text = String.Format("{0:###,###,###,##0}", CDec(J0102.Text))
        End If

        '-- 事業所別実施者数 
        J0106.Text = StrConv(J0106.Text, VbStrConv.Narrow, 0)                  ''--合計
        If Not Decimal.TryParse(J0106.Text, Nothing) Then
            J0106.Text = 0
            If val = False Then
                val = True
                fcs = J0106
            End If
        Else
            J0106.Text = String.Format("{0:###,###,###,##0}", CDec(J0106.Text))
        End If

        ' On any failure, the user sees one alert, the cursor moves to the first bad box, and the
        ' register handler does nothing further.
        If val Then
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            fcs.Focus()
            Gamen_Check = False
            Exit Function
        Else
            Gamen_Check = True
        End If
    End Function

    ''' <summary>
    ''' Builds the UPDATE for the key row. It writes all 34 figures and a new UPDCHK, and matches
    ''' only while the row still holds the stamp read earlier.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        '----------------------------------------------------------------------
        '   機能      :  Update文を編集する(テーブル②用)
        '   返り値    :  Sql_Update_Set_01      ;編集したＳＱＬ文
        '   機能説明  :  更新処理のためのSQL文を作成する。
        '----------------------------------------------------------------------
        Sql_Update_Set_01 = ""
        Dim Sql As String = ""
        '----- 編集開始 ----- 

        Sql = "UPDATE JISY062 SET "                         ' テーブル名
        ' Decimal.Parse accepts the grouped text produced by Gamen_Check and Gamen_Set, so "1,234"
        ' is written as 1234. Text it cannot parse throws, and that exception reaches Data_Update.
        Sql = Sql & " J0011 =  " & Decimal.Parse(J0011.Text).ToString                     ''--合計
        Sql = Sql & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString                     ''--合計
        Sql = Sql & ",J0013 =  " & Decimal.Parse(J0013.Text).ToString                     ''--合計
        Sql = Sql & ",J0016 =  " & Decimal.Parse(J0016.Text).ToString                     ''--合計


        Sql = Sql & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString                     ''--合計
        Sql = Sql & ",J0022 =  " & Decimal.Parse(J0022.Text).ToString                     ''--合計
        Sql = Sql & ",J0023 =  " & Decimal.Parse(J0023.Text).ToString                     ''--合計
        Sql = Sql & ",J0026 =  " & Decimal.Parse(J0026.Text).ToString                     ''--合計


        Sql = Sql & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString                     ''--合計

        Sql = Sql & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString                     ''--合計

        Sql = Sql & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString                     ''--合計
        Sql = Sql & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString                     ''--合計
        Sql = Sql & ",J0053 =  " & Decimal.Parse(J0053.Text).ToString                     ''--合計
        Sql = Sql & ",J0056 =  " & Decimal.Parse(J0056.Text).ToString                     ''--合計


        Sql = Sql & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString                     ''--合計
        Sql = Sql & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString                     ''--合計
        Sql = Sql & ",J0063 =  " & Decimal.Parse(J0063.Text).ToString                     ''--合計
        Sql = Sql & ",J0066 =  " & Decimal.Parse(J0066.Text).ToString                     ''--合計


        Sql = Sql & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString                     ''--合計
        Sql = Sql & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString                     ''--合計
        Sql = Sql & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString                     ''--合計
        Sql = Sql & ",J0076 =  " & Decimal.Parse(J0076.Text).ToString                     ''--合計


        Sql = Sql & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString                     ''--合計
        Sql = Sql & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString                     ''--合計
        Sql = Sql & ",J0083 =  " & Decimal.Parse(J0083.Text).ToString                     ''--合計
        Sql = Sql & ",J0086 =  " & Decimal.Parse(J0086.Text).ToString                     ''--合計

        Sql = Sql & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString                     ''--合計
        Sql = Sql & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString                     ''--合計
        Sql = Sql & ",J0093 =  " & Decimal.Parse(J0093.Text).ToString                     ''--合計
        Sql = Sql & ",J0096 =  " & Decimal.Parse(J0096.Text).ToString                     ''--合計

        Sql = Sql & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString                     ''--合計
        Sql = Sql & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString                     ''--合計
        Sql = Sql & ",J0103 =  " & Decimal.Parse(J0103.Text).ToString                     ''--合計
        Sql = Sql & ",J0106 =  " & Decimal.Parse(J0106.Text).ToString                     ''--合計

        ' gupdchk(0) must already hold the fresh stamp, which Data_Update sets before calling
        ' this.
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        'WHERE部 
        Sql = Sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Sql = Sql & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        Sql = Sql & " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ""
        Sql = Sql & " and  HCD between 300 and 887 "
        Sql = Sql & " and  DIV = 01"
        ' This condition makes the write optimistic. If another user saved first, the stamp
        ' differs and no row is updated.
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "'"
        Sql = Sql & ";"
        '----- 編集終了 -----
        Sql_Update_Set_01 = Sql
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' The check button does not save the boxes.
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' Saves the edited figures. Gamen_Check must pass first, and then the update, the ClsKousin
    ''' step and the reload either all commit or all roll back.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim db As New OdbcDbIf
        Dim updchkt() As String = {String.Empty, String.Empty, String.Empty}
        Dim ThisPrc As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        If Gamen_Check() = True Then
            ' The stamps are copied so a failed attempt can put back what the session held before.
            updchkt(0) = gupdchk(0)
            updchkt(1) = gupdchk(1)
            updchkt(2) = gupdchk(2)

            Try
                db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)              ' データベースに接続
                db.BeginTransaction()
                ' The Boolean result is not needed, because this overload reports failure by
                ' throwing into the Catch below.
                Data_Update(db)
                Dim ko As New ClsKousin(db)
                ko.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                ko.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                ko.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Runs on the same db object, so its changes commit or roll back together with the
                ' update.
                ko.J0502H更(0)

                ' The reload puts the committed values on screen and sets gupdchk(1) to the new
                ' stamp from the row.
                Call Data_Set(db)

                db.CommitTransaction()
                戻るボタン.OnClientClick = ""
                Call JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()
            Catch ex As Exception
                ' The stamp read earlier is restored and no pending stamp is kept, so a retry
                ' compares against the row as it was before this attempt.
                gupdchk(0) = String.Empty
                gupdchk(1) = updchkt(1)
                gupdchk(2) = updchkt(2)
                Session("UpdChk") = gupdchk
                db.RollbackTransaction()
                Dim strUserHost As String = System.Web.HttpContext.Current.Request.UserHostAddress   ' ユーザーのホストアドレスを取得
                Dim strUserBrowser As String = Request.Browser.Browser + Request.Browser.Version    ' ユーザーのブラウザー種類を取得
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strUserHost, strUserBrowser, guserid, "J0502H画", ThisPrc, ex.Source, ex.Message))  ' ログ出力
                Call JMsgBox(ThisPrc, ex.Message)                              ' メッセージボックス表示
            Finally
                ' Disconnects whether the commit or the rollback ran.
                db.Disconnect()
            End Try

        End If
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the specification PDF for the fiscal year, named "PDF/J050200H_" plus the 4-digit
        ' year plus ".pdf".
        Call Window_Open("PDF/J050200H_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Locked pages go straight to the menu. Redirect ends the request, so nothing below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means this page was locked or a save succeeded during the visit,
        ' because OnClientClick is kept in view state. Otherwise the user has confirmed leaving
        ' without saving.
        If 戻るボタン.OnClientClick = "" Then
            Dim cl As New ClsJan
            ' The range 300 to 887 matches the insurer range used in the SELECT and UPDATE.
            cl.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式５－２（補助）", "")
        Else
            Dim db As New OdbcDbIf
            Dim cnt As Decimal
            ' The delete is built here but runs only when the lookup below returns 0 for the key.
            Dim stSQL As String = "Delete From JISY062 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 1 " &
             " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            cnt = cm.Refer2("実績有無表", "FLG71", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ &
             " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            ' A non-zero FLG71 keeps the JISY062 row. Either way the cancel is logged.
            If cnt = 0 Then
                db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)              ' データベースに接続
                Try
                    db.ExecuteSql5(stSQL, -1)
                Finally
                    db.Disconnect()

                    db.Dispose()                                                                  ' データベースの廃棄
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式５－２（補助）（キャンセル）", "")
        End If

        ' An empty gmenu falls back to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Opens a browser window by registering a startup script with fixed size and position. pTitle
    ''' becomes the window name.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim sScript As String
        Dim rndMsg As New Random()
        Dim i As Integer
        ' Registrations that repeat a type and key are ignored, so a random 5-digit key lets
        ' several windows open in one response. If two draws collide, only the first is kept.
        i = rndMsg.Next(99999)

        sScript = "<script type='text/javascript'>"
        sScript = sScript + "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        sScript = sScript + "</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + i.ToString("00000"), sScript)
    End Sub

    ''' <summary>
    ''' Shows an alert with pMsg1 on the first line and pMsg2 on the second.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        '--JavaScript文字列作成
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, so only the first alert registered in a response is sent. The
        ' quote and line-break removal above keeps pMsg2 from ending the script's string literal.
        ClientScript.RegisterClientScriptBlock(Me.GetType(),
                                            "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
