' Shows and saves one yearly cost table for one prefecture and insurer, working from the
' parameters a previous screen left in the session. Page_Load reads those parameters, locks the
' computed fields, fills the header and calls Data_Set, which runs the query from Sql_Select_Set
' and hands the single row to Gamen_Set. Data_Update writes the screen back in a transaction and
' fails when the update touches no row; the overloads taking an OdbcDbIf do the same work inside a
' caller's connection and rethrow instead of showing a message. Data_Check rebuilds the error
' table, marks failing field groups and opens the error print window. The session "UpdChk" array
' carries the last update stamp between requests.
Imports System.Data.Odbc

Partial Public Class J05H画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request; the session copy into page fields happens each time, but control
    ''' setup and data loading happen only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing "Param" entry ends the request with a redirect to the login page in timeout
        ' mode, so the code below can assume pm is set.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            Me.pm = Session("Param")
        End If

        ' The values are copied into page-level fields because the SQL builders and the check
        ' routine read these fields rather than pm.
        guserid = pm.guserid                       'ユーザーＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ          '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                        '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                          '年度
        gdiv = pm.gdiv                             '状態区分
        gmenu = pm.gmenu                           '前画面  H:保険者入力
        gikbn1 = pm.gikbn1                         '医科資格確認一覧表１
        gikbn2 = pm.gikbn2                         '医科資格確認一覧表２
        gikbn3 = pm.gikbn3                         '医科資格確認一覧表３
        gskbn1 = pm.gskbn1                         '食事療養費資格確認一覧表１
        gskbn2 = pm.gskbn2                         '食事療養費資格確認一覧表２
        gskbn3 = pm.gskbn3                         '食事療養費資格確認一覧表３

        ' The key joins the fiscal year (4 digits), the year-month (6), the prefecture number (2),
        ' the insurer number (3) and the division (2), 17 characters in all. Year 2020, month
        ' 2021/03, prefecture 7, insurer 12 and division 1 give "2020"+"202103"+"07"+"012"+"01" =
        ' "20202021030701201".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        ' gupdchk keeps the stamp array from the last successful update in this session; without a
        ' session entry it keeps whatever value the field already had.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Setup runs only on the first load so that user edits and view state are not overwritten
        ' on postbacks.
        If IsPostBack = False Then
            ' ボタンのメッセージ
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' A locked record hides both the register and check buttons and removes the
            ' back-button confirmation, since there is nothing unsaved to lose.
            If pm.gLock = 1 Then  'ロックの場合
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' These fields are loaded from the database but cannot be typed into.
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
            J0151.ReadOnly = True
            J0152.ReadOnly = True
            J0153.ReadOnly = True
            J0154.ReadOnly = True
            J0155.ReadOnly = True
            J0161.ReadOnly = True
            J0162.ReadOnly = True
            J0163.ReadOnly = True
            J0164.ReadOnly = True
            J0165.ReadOnly = True
            J0173.ReadOnly = True
            J0183.ReadOnly = True
            J0193.ReadOnly = True
            J0203.ReadOnly = True

            '全テキストボックス全選択
            J0011.Attributes.Add("onfocus", "this.select();")
            ' Selecting the text on focus lets a new value replace the old one without clearing it
            ' first.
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
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0113.Attributes.Add("onfocus", "this.select();")
            J0114.Attributes.Add("onfocus", "this.select();")
            J0115.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0123.Attributes.Add("onfocus", "this.select();")
            J0124.Attributes.Add("onfocus", "this.select();")
            J0125.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")
            J0153.Attributes.Add("onfocus", "this.select();")
            J0154.Attributes.Add("onfocus", "this.select();")
            J0155.Attributes.Add("onfocus", "this.select();")
            J0161.Attributes.Add("onfocus", "this.select();")
            J0162.Attributes.Add("onfocus", "this.select();")
            J0163.Attributes.Add("onfocus", "this.select();")
            J0164.Attributes.Add("onfocus", "this.select();")
            J0165.Attributes.Add("onfocus", "this.select();")
            J0171.Attributes.Add("onfocus", "this.select();")
            J0172.Attributes.Add("onfocus", "this.select();")
            J0173.Attributes.Add("onfocus", "this.select();")
            J0174.Attributes.Add("onfocus", "this.select();")
            J0175.Attributes.Add("onfocus", "this.select();")
            J0181.Attributes.Add("onfocus", "this.select();")
            J0182.Attributes.Add("onfocus", "this.select();")
            J0183.Attributes.Add("onfocus", "this.select();")
            J0184.Attributes.Add("onfocus", "this.select();")
            J0185.Attributes.Add("onfocus", "this.select();")
            J0191.Attributes.Add("onfocus", "this.select();")
            J0192.Attributes.Add("onfocus", "this.select();")
            J0193.Attributes.Add("onfocus", "this.select();")
            J0194.Attributes.Add("onfocus", "this.select();")
            J0195.Attributes.Add("onfocus", "this.select();")
            J0201.Attributes.Add("onfocus", "this.select();")
            J0202.Attributes.Add("onfocus", "this.select();")
            J0203.Attributes.Add("onfocus", "this.select();")
            J0204.Attributes.Add("onfocus", "this.select();")
            J0205.Attributes.Add("onfocus", "this.select();")
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")

            ' The codes are zero-padded for display, so prefecture 7 shows as "07" and insurer 12
            ' as "012".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")                                         '都道府県コード
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")                                          '保険者コード
            ' The name lookups use the padded text in the condition, giving "TCD = 07" and "HCD =
            ' 012 and TCD = 07", which still match only as numbers.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")       '都道府県名
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")      '保険者名
            ' The fiscal-year label is filled in but hidden; the visible year appears in the
            ' heading built from GetWarekiR.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"          '年度
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象費用額算出表（補助表）"

            'データセット
            Data_Set()

            'TextBox(Visible = true and ReadOnly = false)にフォーカス
            Dim ctl, ctlTEXT
            ' Only controls one level below the page's top-level controls are examined, and the
            ' variables are untyped, so properties are reached by late binding.
            For Each ctl In Page.Controls
                For Each ctlTEXT In ctl.Controls
                    ' AndAlso makes the type test come first, so ReadOnly is only read on TextBox
                    ' instances; other control types may not have that property.
                    If ctlTEXT.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso _
                        (ctlTEXT.Visible = True And _
                        ctlTEXT.ReadOnly = False) Then
                        ctlTEXT.Focus()
                        ' Exit For leaves only the inner loop over the current container, so the
                        ' outer loop goes on to the next top-level control.
                        Exit For
                    End If
                Next
            Next

        End If
    End Sub
    '-------------------------------------------------------------------------------
    '   データセット
    '-------------------------------------------------------------------------------
    Private Function Data_Set() As Boolean

        ' Opens its own connection, loads at most one row and fills the screen with it. It returns
        ' True when no exception occurred, even if no row was found, and False after showing the
        ' error message.
        Dim rsDATA As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim flag As Boolean = False

        ' The SQL is built before the Try, so a failure while building it is not caught here.
        strSQL = Sql_Select_Set()                       'SQL作成

        Try
            'データベース接続
            db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            rsDATA = db.ExecuteSql2(strSQL, -1)                   'SQL実行
            ' With no matching row the screen keeps its cleared state and the function still
            ' reports success.
            If rsDATA.HasRows Then
                rsDATA.Read()                                     '１行読込む
                Gamen_Set(rsDATA)                                 '画面セット
            End If

            flag = True

        Catch ex As Exception
            '(エラー処理)
            Call JMsgBox("Data_Set", ex.Message)

        Finally
            ' The reader is disposed before the connection is closed; Disconnect runs on both the
            ' success and the error path.
            If Not rsDATA Is Nothing Then rsDATA.Dispose()
            db.Disconnect()                                 'データベース接続解除
        End Try

        '(戻り値)
        Return flag

    End Function
    '-------------------------------------------------------------------------------
    '   データセット(トラン使用）
    '-------------------------------------------------------------------------------
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        ' Runs the same query as the parameterless Data_Set but on the caller's connection, which
        ' it neither opens nor closes. On error it logs the client address, browser, user ID, page
        ' and method name, then rethrows so the caller can roll back.
        Dim rsDATA As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim flag As Boolean = False

        ' The method name is taken at run time for the log line.
        Dim cumName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()                       'SQL作成

        Try

            rsDATA = db.ExecuteSql2(strSQL, -1)                   'SQL実行
            If rsDATA.HasRows Then
                rsDATA.Read()                                     '１行読込む
                Gamen_Set(rsDATA)                                 '画面セット
            End If

            ' The reader is disposed here on success; the Catch disposes it on the failure path.
            rsDATA.Dispose()
            flag = True

        Catch ex As Exception
            If rsDATA IsNot Nothing Then rsDATA.Dispose()
            ' The log entry pairs the client host address with the browser name and version,
            ' joined without a separator.
            Dim remoteAddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim localAddress As String = Request.Browser.Browser & Request.Browser.Version
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, remoteAddress, localAddress, guserid, "J05H画", cumName, ex.Source, ex.Message))

            Throw ex
        End Try

        '(戻り値)
        Return flag

    End Function
    '-------------------------------------------------------------------------------
    '   データ更新処理
    '-------------------------------------------------------------------------------
    Private Function Data_Update() As Boolean

        ' Writes the screen back inside a transaction that this method owns. It returns True only
        ' when the update changed at least one row and the commit succeeded; otherwise it rolls
        ' back, shows the message and returns False.
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim flag As Boolean = False
        Dim tran_flg As Boolean = False
        ' The new stamp is written into gupdchk(0) before the update SQL is built, so
        ' Sql_Update_Set_01 sees this request's stamp.
        Dim updchk As Date = DateTime.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the millisecond
        ' count padded to 3 digits, cut to 20 characters. Only the tenths digit survives, so 789 ms
        ' gives "7", and 7 ms and 45 ms both give "0".
        gupdchk(0) = updchk.ToString("yyyy/MM/dd HH:mm:ss") & updchk.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'データベース接続
            db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            ' The flag is set only after Connect returns, so a failed connection skips the
            ' rollback and disconnect in the Catch.
            tran_flg = True
            db.BeginTransaction()
            strSQL = Sql_Update_Set_01()              'SQL作成
            ' Zero affected rows is treated as another user having handled the data; the thrown
            ' message is shown to the user and the transaction is rolled back.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            db.CommitTransaction()
            db.Disconnect()                                     'データベース接続解除
            ' gupdchk(1) takes the new stamp only after the commit, so a failed update leaves the
            ' previously saved stamp in place.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            flag = True

        Catch ex As Exception
            ' Rollback and disconnect happen only when the connection was opened, matching
            ' tran_flg.
            If tran_flg Then
                db.RollbackTransaction()
                db.Disconnect()                                     'データベース接続解除
            End If

            '(エラー処理)
            Call JMsgBox("Data_Updatet", ex.Message)

        End Try

        '(戻り値)
        Return flag

    End Function
    '-------------------------------------------------------------------------------
    '   データ更新処理(トラン使用）
    '-------------------------------------------------------------------------------
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        ' Performs the same update on the caller's connection and transaction, leaving commit and
        ' rollback to the caller. Errors are logged and rethrown rather than shown.
        Dim strSQL As String = ""
        Dim flag As Boolean = False

        Dim cumName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim updchk As Date = DateTime.Now
        ' Builds the same 20-character stamp as the parameterless overload.
        gupdchk(0) = updchk.ToString("yyyy/MM/dd HH:mm:ss") & updchk.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            strSQL = Sql_Update_Set_01()              'SQL作成
            ' A zero row count raises the same "another user" exception, which the Catch logs and
            ' rethrows to the caller.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The session stamp is updated as soon as the statement succeeds, before the caller
            ' commits.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            flag = True

        Catch ex As Exception
            Dim remoteAddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim localAddress As String = Request.Browser.Browser & Request.Browser.Version
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, remoteAddress, localAddress, guserid, "J05H画", cumName, ex.Source, ex.Message))

            Throw ex
        End Try

        '(戻り値)
        Return flag

    End Function

    '-------------------------------------------------------------------------------
    '   データチェック処理
    '-------------------------------------------------------------------------------
    Private Function Data_Check() As Boolean
        ' Returns True only when the error rebuild, the marking and the opening of the print
        ' window all finished; any exception shows a message and leaves it False.
        Data_Check = False
        ' This local cm is a ClsCheck and hides the page-level cm used in Page_Load for Refer and
        ' the log calls.
        Dim cm As New ClsCheck

        cm.Open()

        ' The check object receives the same prefecture, insurer, month, year and division keys
        ' that select this screen's row.
        cm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cm.gdiv = gdiv

        Try

            ' Every error marker is cleared first, so only the groups that fail this run show ERR.
            J0011MK.Text = ""
            J0012MK.Text = ""
            J0013MK.Text = ""
            J0016MK.Text = ""
            J0021MK.Text = ""
            J0022MK.Text = ""
            J0023MK.Text = ""
            J0026MK.Text = ""
            J0032MK.Text = ""
            J0042MK.Text = ""
            J0051MK.Text = ""
            J0052MK.Text = ""
            J0053MK.Text = ""
            J0056MK.Text = ""
            J0061MK.Text = ""
            J0062MK.Text = ""
            J0063MK.Text = ""
            J0066MK.Text = ""
            J0072MK.Text = ""
            J0082MK.Text = ""
            J0092MK.Text = ""
            J0102MK.Text = ""
            J0111MK.Text = ""
            J0112MK.Text = ""
            J0113MK.Text = ""
            J0114MK.Text = ""
            J0115MK.Text = ""
            J0121MK.Text = ""
            J0122MK.Text = ""
            J0123MK.Text = ""
            J0124MK.Text = ""
            J0125MK.Text = ""
            J0151MK.Text = ""
            J0152MK.Text = ""
            J0153MK.Text = ""
            J0154MK.Text = ""
            J0155MK.Text = ""
            J0161MK.Text = ""
            J0162MK.Text = ""
            J0163MK.Text = ""
            J0164MK.Text = ""
            J0165MK.Text = ""

            ' The order matters: both error tables are emptied, the check runs, and HJERR is
            ' rebuilt before any Exist query reads it.
            cm.HJERR削() 'HJERRから削除
            cm.HJERRW削()
            cm.J05HCHK(0)     'チェック(1回目)
            cm.HJERR作(10)
            ' Each Exist call asks about one error code in HJERR under the condition 正誤 = '×';
            ' when it is True, every marker in the group tied to that code shows ERR.
            If cm.Exist(1, "EJ05201", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0011MK.Text = "ERR"
                J0012MK.Text = "ERR"
                J0013MK.Text = "ERR"
                J0016MK.Text = "ERR"
            End If
            If cm.Exist(1, "EJ05202", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' J0012MK is marked by both EJ05201 and EJ05202, and J0022MK by both EJ05203 and
                ' EJ05204, so either code flags it.
                J0012MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0072MK.Text = "ERR"
                J0092MK.Text = "ERR"
            End If
            If cm.Exist(1, "EJ05203", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0102MK.Text = "ERR"
            End If
            If cm.Exist(1, "EJ05204", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0023MK.Text = "ERR"
                J0026MK.Text = "ERR"
            End If
            If cm.Exist(1, "EJ05205", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0051MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0053MK.Text = "ERR"
                J0056MK.Text = "ERR"
            End If
            If cm.Exist(1, "EJ05206", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0061MK.Text = "ERR"
                J0062MK.Text = "ERR"
                J0063MK.Text = "ERR"
                J0066MK.Text = "ERR"
            End If
            If cm.Exist(1, "EJ05207", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0111MK.Text = "ERR"
                J0112MK.Text = "ERR"
                J0113MK.Text = "ERR"
                J0114MK.Text = "ERR"
                J0115MK.Text = "ERR"
            End If
            If cm.Exist(1, "EJ05208", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0121MK.Text = "ERR"
                J0122MK.Text = "ERR"
                J0123MK.Text = "ERR"
                J0124MK.Text = "ERR"
                J0125MK.Text = "ERR"
            End If
            If cm.Exist(1, "EJ05209", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0151MK.Text = "ERR"
                J0152MK.Text = "ERR"
                J0153MK.Text = "ERR"
                J0154MK.Text = "ERR"
                J0155MK.Text = "ERR"
            End If
            If cm.Exist(1, "EJ05210", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0161MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0163MK.Text = "ERR"
                J0164MK.Text = "ERR"
                J0165MK.Text = "ERR"
            End If

            'チェックリスト
            pm.gikbn1 = 2  'エラーのみ固定
            ' The changed parameter is saved back to the session so the print page opened next
            ' lists errors only; the value stays in the session for later screens.
            Session("Param") = (pm)
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True

        Catch ex As Exception
            '(エラー処理)
            JMsgBox("Data_Check", ex.Message)
        Finally

            ' Close runs on every path, so the check object is released even after an error.
            cm.Close()

        End Try

    End Function

    '-------------------------------------------------------------------------------
    '   SQL文(SELECT)作成
    '-------------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String

        ' Builds the query for the one JISY06 row shown on this screen. Each column is given the
        ' alias tb1_ plus its name, and UPDCHK is read along with the data fields.
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL += " tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0076 as tb1_J0076"
        strSQL += ",tb1.J0086 as tb1_J0086"
        strSQL += ",tb1.J0096 as tb1_J0096"
        strSQL += ",tb1.J0106 as tb1_J0106"
        strSQL += ",tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0113 as tb1_J0113"
        strSQL += ",tb1.J0114 as tb1_J0114"
        strSQL += ",tb1.J0115 as tb1_J0115"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0123 as tb1_J0123"
        strSQL += ",tb1.J0124 as tb1_J0124"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0171 as tb1_J0171"
        strSQL += ",tb1.J0172 as tb1_J0172"
        strSQL += ",tb1.J0174 as tb1_J0174"
        strSQL += ",tb1.J0181 as tb1_J0181"
        strSQL += ",tb1.J0182 as tb1_J0182"
        strSQL += ",tb1.J0184 as tb1_J0184"
        strSQL += ",tb1.J0191 as tb1_J0191"
        strSQL += ",tb1.J0192 as tb1_J0192"
        strSQL += ",tb1.J0194 as tb1_J0194"
        strSQL += ",tb1.J0201 as tb1_J0201"
        strSQL += ",tb1.J0202 as tb1_J0202"
        strSQL += ",tb1.J0204 as tb1_J0204"
        strSQL += ",tb1.J0125 as tb1_J0125"
        strSQL += ",tb1.J0175 as tb1_J0175"
        strSQL += ",tb1.J0185 as tb1_J0185"
        strSQL += ",tb1.J0195 as tb1_J0195"
        strSQL += ",tb1.J0205 as tb1_J0205"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0026 as tb1_J0026"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0053 as tb1_J0053"
        strSQL += ",tb1.J0056 as tb1_J0056"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0063 as tb1_J0063"
        strSQL += ",tb1.J0066 as tb1_J0066"
        strSQL += ",tb1.J0073 as tb1_J0073"
        strSQL += ",tb1.J0083 as tb1_J0083"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0103 as tb1_J0103"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += ",tb1.J0153 as tb1_J0153"
        strSQL += ",tb1.J0154 as tb1_J0154"
        strSQL += ",tb1.J0155 as tb1_J0155"
        strSQL += ",tb1.J0161 as tb1_J0161"
        strSQL += ",tb1.J0162 as tb1_J0162"
        strSQL += ",tb1.J0163 as tb1_J0163"
        strSQL += ",tb1.J0164 as tb1_J0164"
        strSQL += ",tb1.J0165 as tb1_J0165"
        strSQL += ",tb1.J0173 as tb1_J0173"
        strSQL += ",tb1.J0183 as tb1_J0183"
        strSQL += ",tb1.J0193 as tb1_J0193"
        strSQL += ",tb1.J0203 as tb1_J0203"
        ' UPDCHK is loaded with the data, next to the value-bearing columns.
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL += " from JISY06 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as bare numbers.
        ' Prefecture 7 and insurer 12 give "tb1.TCD = 7" and "tb1.HCD = 12". Insurers outside 1 to
        ' 299 never match, and DIV is fixed at 01 whatever gdiv holds.
        strSQL += " " & " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD between 001 and 299  and  tb1.DIV = 01"
        strSQL += ";"

        '(戻り値)
        Return strSQL

    End Function


End Class
