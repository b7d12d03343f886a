' Shows and checks one row of table JISY06, selected by the prefecture number, insurer number and
' fiscal year held in the session's ClsCommon.Param_Struct. Page_Load copies that structure into
' page fields on every request. On the first request it sets up the controls and fills them
' through Data_Set, which uses the SQL from Sql_Select_Set. Data_Check runs the ClsCheck steps,
' marks the failing fields with "ERR" and opens an error print page. Data_Update runs the update
' SQL and treats zero affected rows as a change by someone else. The gupdchk array, kept in
' Session("UpdChk"), carries the update token from one request to the next.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J05画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included. The session values are copied into page fields
    ''' each time because the page object is rebuilt for each request. Control setup and data
    ''' loading happen only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing Session("Param") means the session has expired or was never set.
        ' Response.Redirect with one argument ends the response, so the lines that read pm are not
        ' reached in that case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These fields come from pm and are the only source for the SQL conditions, the check
        ' object and gchkkey below.
        guserid = pm.guserid                                    '利用者id
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ        '道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ            '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                      '処理年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                        '処理年度
        gdiv = pm.gdiv                                                  '導入率
        gmenu = pm.gmenu

        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Builds a fixed-width key from five formatted parts: the fiscal year as "yyyy", the
        ' processing month as "yyyyMM", the prefecture padded to 2 digits, the insurer to 3 and
        ' gdiv to 2. With prefecture 7, insurer 12 and gdiv 0, the last three parts are "07",
        ' "012" and "00", giving 17 characters in all. "d2" and "d3" pad short numbers but never
        ' cut longer ones, so larger numbers make the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") _
                   & gﾈﾝｹﾞﾂ.ToString("yyyyMM") _
                   & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                   & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") _
                   & gdiv.ToString("d2")

        ' Restores the update-token array saved by an earlier Data_Update. If no array has been
        ' stored yet, gupdchk keeps whatever value the field already holds.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Runs only on the first request, so that values typed by the user on postback are not
        ' overwritten by the database row.
        If IsPostBack = False Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' With gLock = 1 the register and check buttons are hidden, and the back button's
            ' confirm prompt is cleared so that it navigates without asking.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' The fields set read-only here are the computed ones. Those left editable are
            ' J0071–J0101 and J0076–J0106 in steps of ten, plus J0171–J0205 with last digits 1, 4
            ' and 5. These editable fields are exactly the columns that Sql_Select_Set lists
            ' first.
            J0011.ReadOnly = True
            J0012.ReadOnly = True
            J0013.ReadOnly = True
            J0016.ReadOnly = True
            J0021.ReadOnly = True
            J0022.ReadOnly = True
            J0023.ReadOnly = True
            J0026.ReadOnly = True
            J0032.ReadOnly = True
            J0042.ReadOnly = True
            J0051.ReadOnly = True
            J0052.ReadOnly = True
            J0053.ReadOnly = True
            J0056.ReadOnly = True
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0063.ReadOnly = True
            J0066.ReadOnly = True
            J0072.ReadOnly = True
            J0073.ReadOnly = True
            J0082.ReadOnly = True
            J0083.ReadOnly = True
            J0092.ReadOnly = True
            J0093.ReadOnly = True
            J0102.ReadOnly = True
            J0103.ReadOnly = True
            J0111.ReadOnly = True
            J0112.ReadOnly = True
            J0113.ReadOnly = True
            J0114.ReadOnly = True
            J0115.ReadOnly = True
            J0121.ReadOnly = True
            J0122.ReadOnly = True
            J0123.ReadOnly = True
            J0124.ReadOnly = True
            J0125.ReadOnly = True
            J0132.ReadOnly = True
            J0142.ReadOnly = True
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
            J0172.ReadOnly = True
            J0173.ReadOnly = True
            J0182.ReadOnly = True
            J0183.ReadOnly = True
            J0192.ReadOnly = True
            J0193.ReadOnly = True
            J0202.ReadOnly = True
            J0203.ReadOnly = True


            ' Selecting the whole text on focus makes typing replace the shown value. This is
            ' added to both editable and read-only fields.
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


            ' Formats the codes to a fixed width, for example prefecture 7 becomes "07" and
            ' insurer 12 becomes "012".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

            ' The code text is placed directly into the condition, giving for example "TCD = 07".
            ' The last argument to cm.Refer is an empty string.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Both calls receive the fiscal-year date as "yyyyMMdd" text. NENDO is filled but
            ' hidden, and the heading uses the result of GetWarekiR instead.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象費用額算出表"
            ' Called after the controls are configured, so that loading the data does not change
            ' read-only or handler settings.
            Data_Set()

            'ページロード時フォーカスを先頭項目にする
            For Each ctl As Object In Page.Controls
                ' Searches only two levels deep, that is, the children of the page's top-level
                ' controls. The type test compares the exact type name, so subclasses of TextBox
                ' are skipped. Exit For leaves only the inner loop, and the outer loop goes on to
                ' the next top-level control.
                For Each ctl2 As Object In ctl.Controls
                    If ctl2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctl2.Visible = True And ctl2.ReadOnly = False Then
                            ctl2.Focus()
                            Exit For
                        End If
                    End If
                Next ctl2
            Next ctl

        End If

    End Sub


    ''' <summary>
    ''' Opens and closes its own connection. It returns True when the query ran, even if no row
    ''' matched; in that case the controls keep the values set in markup. On any exception it shows
    ''' a message and returns False.
    ''' </summary>
    Private Overloads Function Data_Set() As Boolean
        Dim adp As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        ' Assigning the function name sets the default result. The Catch path reaches End Function
        ' without a Return, so it returns this False.
        Data_Set = False

        'SQL文の設定
        strSQL = Sql_Select_Set()

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            'コマンド文の設定
            adp = db.ExecuteSql2(strSQL, -1)

            ' Only the first row is read; any further rows are ignored.
            If adp.HasRows Then
                adp.Read()      '１レコード読込
                Call Gamen_Set(adp)
            End If

            ' Returning from inside Try still runs the Finally block, so the reader is disposed
            ' and the connection closed on every path.
            Return True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' adp stays Nothing if Connect or ExecuteSql2 threw an exception, hence the check.
            If Not adp Is Nothing Then adp.Dispose()
            db.Disconnect()
        End Try
    End Function

    '*********************************************************************************
    '   機能：データを取得する
    '   パラメータ：db - 接続済みのデータベース
    '   戻り値：True  - 成功, False - 失敗
    '   機能詳細：指定されたデータを取得して画面に表示する。
    '   備考：
    '*********************************************************************************
    Private Overloads Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Works on a connection the caller opened and still owns, so it never disconnects. Unlike
        ' the other overload, it logs errors and rethrows them, which leaves rollback and messages
        ' to the caller.
        Dim adp As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim rtn As Boolean = False
        ' The current method name, here "Data_Set", is passed to the error log entry.
        Dim strMsg As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'SQL文の設定
        strSQL = Sql_Select_Set()

        Try
            'コマンド文の設定
            adp = db.ExecuteSql2(strSQL, -1)

            If adp.HasRows Then
                adp.Read()      '１レコード読込
                Call Gamen_Set(adp)
            End If

            ' Disposed here on success and in the Catch block on failure, because this overload
            ' has no Finally block.
            adp.Dispose()

            rtn = True
        Catch ex As Exception
            If adp IsNot Nothing Then adp.Dispose()
            ' The log entry records the client address, the browser name and version, the user id,
            ' the screen name, this method name, and the exception's source and message.
            Dim strHostName As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                        strHostName, strBrowser, guserid, "J05画", strMsg, ex.Source, ex.Message))
            Throw ex
        End Try
        Return rtn
    End Function

    '*********************************************************************************
    '   機能：データを更新する
    '   パラメータ：なし
    '   戻り値：True  - 成功, False - 失敗
    '   機能詳細：指定されたデータを更新する。
    '   備考：
    '*********************************************************************************
    Private Overloads Function Data_Update() As Boolean

        ' Opens its own connection and transaction, runs the update SQL and commits it. It returns
        ' True on success and False after showing a message.
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim boolBegin As Boolean = False
        Dim bln As Boolean = False
        Dim dtNow As DateTime = DateTime.Now

        ' The token is the 19-character "yyyy/MM/dd HH:mm:ss" text plus the millisecond padded to 3 digits,
        ' cut to 20 characters, so only the tenths digit is kept: 7 ms and 45 ms both
        ' add "0", and 700 ms adds "7". The text is always at least 20 characters long, so
        ' Substring cannot fail.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' The token in gupdchk(0) is built before the connection opens. On failure gupdchk(0)
        ' keeps the new value, but gupdchk(1) and the session are not updated.
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Set before BeginTransaction so that the Catch block rolls back and disconnects
            ' whenever a connection was opened. When Connect itself fails, the flag is still False
            ' and neither call is made.
            boolBegin = True
            'トランザクション開始
            db.BeginTransaction()


            'SQL文の設定
            strSQL = Sql_Update_Set_01()


            'コマンド文の設定
            If db.ExecuteSql5(strSQL, -1) = 0 Then

                ' An update that touches zero rows means the row no longer matched the update's
                ' conditions, which the code treats as another user having already processed it.
                ' Throwing sends control to the rollback in the Catch block.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'コミット
            db.CommitTransaction()

            ' The connection is closed before the token is stored, and the update is already
            ' committed at that point.
            db.Disconnect()
            ' Only after a successful commit does gupdchk(1) take the new token, and the array is
            ' saved to the session so that the next request starts from it.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Return True
        Catch ex As Exception
            ' Rollback and Disconnect share the flag, so a failed Connect leaves both uncalled.
            If boolBegin Then
                db.RollbackTransaction()
                db.Disconnect()
            End If

            ' The function assigns no result on this path, so it returns False.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function

    '*********************************************************************************
    '   機能：データを更新する
    '   パラメータ：db - 接続済みのデータベース
    '   戻り値：True  - 成功
    '   機能詳細：指定されたデータを更新する。失敗時は例外を送出する。
    '   備考：
    '*********************************************************************************
    Private Overloads Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        ' Runs the same update on a connection and transaction owned by the caller. It never
        ' commits, rolls back or disconnects, and on failure it logs and rethrows the error.
        Dim strSQL As String = ""
        Dim bln As Boolean = False
        Dim strMsg As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim dtNow As DateTime = DateTime.Now

        ' Same 20-character token as in the other Data_Update: seconds plus the first digit of the
        ' millisecond padded to 3 digits.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            'SQL文の設定
            strSQL = Sql_Update_Set_01()

            'コマンド文の設定
            If db.ExecuteSql5(strSQL, -1) = 0 Then

                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The session token is updated before the caller commits. If the caller later rolls
            ' back, the session still holds the new token.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Return True
        Catch ex As Exception
            Dim strHostName As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                        strHostName, strBrowser, guserid, "J05画", strMsg, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Clears the "ERR" markers, then runs the ClsCheck steps in a fixed order: HJERR削, HJERRW削,
    ''' J05CHK(0) and HJERR作(10). The HJERR queries come after those steps. It returns True whenever
    ''' these steps finish without an exception, whether or not any marker was set. On an exception
    ''' it shows a message and returns False.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim objCHK As ClsCheck

        Data_Check = False              'データチェックOK=True, NG=False
        objCHK = New ClsCheck
        ' Open is called before Try, so an exception from Open escapes this method and Close is
        ' not called.
        objCHK.Open()
        objCHK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        objCHK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        objCHK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        objCHK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        objCHK.gdiv = gdiv

        Try

            ' Clearing first ensures that markers from an earlier check on this page do not remain
            ' when the error is gone.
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

            objCHK.HJERR削()
            objCHK.HJERRW削()
            objCHK.J05CHK(0)

            objCHK.HJERR作(10)

            ' Each error code from EJ05001 to EJ05010 lights its own group of markers when HJERR
            ' has that code with 正誤 = '×'. The groups overlap: for example, J0012MK is set by both
            ' EJ05001 and EJ05002, and J0022MK by both EJ05003 and EJ05004.
            If objCHK.Exist(1, "EJ05001", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0011MK.Text = "ERR"
                J0012MK.Text = "ERR"
                J0013MK.Text = "ERR"
                J0016MK.Text = "ERR"
            End If
            If objCHK.Exist(1, "EJ05002", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0012MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0072MK.Text = "ERR"
                J0092MK.Text = "ERR"
            End If
            If objCHK.Exist(1, "EJ05003", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0102MK.Text = "ERR"
            End If
            If objCHK.Exist(1, "EJ05004", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0023MK.Text = "ERR"
                J0026MK.Text = "ERR"
            End If
            If objCHK.Exist(1, "EJ05005", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0051MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0053MK.Text = "ERR"
                J0056MK.Text = "ERR"
            End If
            If objCHK.Exist(1, "EJ05006", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0061MK.Text = "ERR"
                J0062MK.Text = "ERR"
                J0063MK.Text = "ERR"
                J0066MK.Text = "ERR"
            End If
            If objCHK.Exist(1, "EJ05007", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0111MK.Text = "ERR"
                J0112MK.Text = "ERR"
                J0113MK.Text = "ERR"
                J0114MK.Text = "ERR"
                J0115MK.Text = "ERR"
            End If
            If objCHK.Exist(1, "EJ05008", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0121MK.Text = "ERR"
                J0122MK.Text = "ERR"
                J0123MK.Text = "ERR"
                J0124MK.Text = "ERR"
                J0125MK.Text = "ERR"
            End If
            If objCHK.Exist(1, "EJ05009", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0151MK.Text = "ERR"
                J0152MK.Text = "ERR"
                J0153MK.Text = "ERR"
                J0154MK.Text = "ERR"
                J0155MK.Text = "ERR"
            End If
            If objCHK.Exist(1, "EJ05010", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0161MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0163MK.Text = "ERR"
                J0164MK.Text = "ERR"
                J0165MK.Text = "ERR"
            End If
            ' gikbn1 = 2 is written back into the session's Param before the print page opens, so
            ' that the page opened next receives the changed value.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Return True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs after both the success path and the error path, so the check object is always
            ' closed once Open has succeeded.
            objCHK.Close()
        End Try

    End Function

    '*********************************************************************************
    '   機能：SQL文を設定する
    '   パラメータ：なし
    '   戻り値：SQL文字列
    '   機能詳細：SQL文を設定する。戻り値は設定したSQL文。
    '   備考：
    '*********************************************************************************
    Private Function Sql_Select_Set() As String
        ' Builds a select for a single JISY06 row. Every column is aliased with a tb1_ prefix, and
        ' UPDCHK is selected along with the data.
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL = strSQL & " tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"

        ' The first columns listed are the ones the user can edit; the read-only computed columns
        ' follow from J0011 on.
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"

        strSQL = strSQL & ",tb1.J0076 as tb1_J0076"
        strSQL = strSQL & ",tb1.J0086 as tb1_J0086"
        strSQL = strSQL & ",tb1.J0096 as tb1_J0096"
        strSQL = strSQL & ",tb1.J0106 as tb1_J0106"

        strSQL = strSQL & ",tb1.J0171 as tb1_J0171"
        strSQL = strSQL & ",tb1.J0174 as tb1_J0174"

        strSQL = strSQL & ",tb1.J0181 as tb1_J0181"
        strSQL = strSQL & ",tb1.J0184 as tb1_J0184"

        strSQL = strSQL & ",tb1.J0191 as tb1_J0191"
        strSQL = strSQL & ",tb1.J0194 as tb1_J0194"

        strSQL = strSQL & ",tb1.J0201 as tb1_J0201"
        strSQL = strSQL & ",tb1.J0204 as tb1_J0204"

        strSQL = strSQL & ",tb1.J0175 as tb1_J0175"
        strSQL = strSQL & ",tb1.J0185 as tb1_J0185"
        strSQL = strSQL & ",tb1.J0195 as tb1_J0195"
        strSQL = strSQL & ",tb1.J0205 as tb1_J0205"

        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"

        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL & ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL & ",tb1.J0026 as tb1_J0026"

        strSQL = strSQL & ",tb1.J0032 as tb1_J0032"

        strSQL = strSQL & ",tb1.J0042 as tb1_J0042"

        strSQL = strSQL & ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL & ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL & ",tb1.J0053 as tb1_J0053"
        strSQL = strSQL & ",tb1.J0056 as tb1_J0056"

        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL & ",tb1.J0063 as tb1_J0063"
        strSQL = strSQL & ",tb1.J0066 as tb1_J0066"

        strSQL = strSQL & ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL & ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL & ",tb1.J0083 as tb1_J0083"
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL & ",tb1.J0093 as tb1_J0093"
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL & ",tb1.J0103 as tb1_J0103"

        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL & ",tb1.J0113 as tb1_J0113"
        strSQL = strSQL & ",tb1.J0114 as tb1_J0114"
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115"

        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL & ",tb1.J0123 as tb1_J0123"
        strSQL = strSQL & ",tb1.J0124 as tb1_J0124"
        strSQL = strSQL & ",tb1.J0125 as tb1_J0125"

        strSQL = strSQL & ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL & ",tb1.J0142 as tb1_J0142"

        strSQL = strSQL & ",tb1.J0151 as tb1_J0151"
        strSQL = strSQL & ",tb1.J0152 as tb1_J0152"
        strSQL = strSQL & ",tb1.J0153 as tb1_J0153"
        strSQL = strSQL & ",tb1.J0154 as tb1_J0154"
        strSQL = strSQL & ",tb1.J0155 as tb1_J0155"

        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL & ",tb1.J0163 as tb1_J0163"
        strSQL = strSQL & ",tb1.J0164 as tb1_J0164"
        strSQL = strSQL & ",tb1.J0165 as tb1_J0165"

        strSQL = strSQL & ",tb1.J0172 as tb1_J0172"
        strSQL = strSQL & ",tb1.J0173 as tb1_J0173"

        strSQL = strSQL & ",tb1.J0182 as tb1_J0182"
        strSQL = strSQL & ",tb1.J0183 as tb1_J0183"

        strSQL = strSQL & ",tb1.J0192 as tb1_J0192"
        strSQL = strSQL & ",tb1.J0193 as tb1_J0193"

        strSQL = strSQL & ",tb1.J0202 as tb1_J0202"
        strSQL = strSQL & ",tb1.J0203 as tb1_J0203"


        ' The row's UPDCHK value is loaded together with the data fields.
        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"

        strSQL = strSQL & " from JISY06 as tb1"
        ' NENDO is quoted and joined using VB's default Date-to-String conversion, unlike the
        ' formatted values used elsewhere in this page. TCD and HCD are inserted as plain numbers.
        ' An insurer number outside 1–299 matches no row, and Data_Set then leaves the controls
        ' unchanged. DIV is fixed at 00 here rather than taken from gdiv.
        strSQL = strSQL & "  where " _
                        & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                        & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                        & " and  tb1.HCD between 001 and 299 " _
                        & " and  tb1.DIV = 00"

        ' A closing semicolon ends the statement text passed to ExecuteSql2.
        strSQL = strSQL & ";"

        Return strSQL
    End Function

End Class
