' Code-behind for an entry screen that loads one row of table JISY07031 for the year, prefecture
' number and insurer number held in the session parameter structure, shows it in text boxes, and
' runs related-item checks that mark the flagged rows and open an error print window. Page_Load
' restores the session values into page fields on every request. Only on the first request does it
' set up the controls, fill the heading and names, and call Data_Set. Data_Set builds its query
' with Sql_Select_Set and hands the first row to Gamen_Set. Data_Update runs the statement from
' Sql_Update_Set_01 and stamps a millisecond-based token into gupdchk, an array shared with the
' session under UpdChk. Data_Set and Data_Update each have two forms: one opens and closes its own
' connection and reports errors through JMsgBox, the other uses a caller's OdbcDbIf, logs the
' error and rethrows.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Partial Public Class J06031Z画
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without the parameter structure none of the keys below exist, so an expired session is
        ' sent to the login page with mode=timeout; the one-argument Response.Redirect ends the
        ' response, so the following lines do not run for that request.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            'セッション情報復元
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These page fields are refreshed from the session on every request, postbacks included,
        ' because the query, check and update methods read them rather than pm.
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

        ' The key joins the year, the year-month, the two-digit prefecture number, the three-digit
        ' insurer number and the two-digit division; for example prefecture 5, insurer 12 and
        ' division 2 add "05", "012" and "02" after the date parts.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'セッション情報更新チェック
        If Not (Session("UpdChk") Is Nothing) Then
            ' When the session holds no UpdChk array, gupdchk keeps its existing value;
            ' Data_Update writes elements 0 and 1, so the array it uses needs at least two slots.
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Control setup, the heading, the name lookups and the database read happen only on the
        ' first request; the postback branch does nothing, so nothing is reloaded there.
        If Not (IsPostBack) Then            '新規呼び出し

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When the parameter's lock flag is 1 the register and check buttons are hidden and
            ' the back button loses its unsaved-data confirmation.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' Computed and key fields are made read-only, and the J2001 column plus J0012, J0021
            ' and NENDO are also hidden; the J2042, J2047 and J2048 boxes are left editable.
            NENDO.Visible = False
            J0012.ReadOnly = True
            J0012.Visible = False
            J0021.ReadOnly = True
            J0021.Visible = False
            J204001.ReadOnly = True
            J204101.ReadOnly = True
            J200101.ReadOnly = True
            J200101.Visible = False
            J204401.ReadOnly = True
            J204501.ReadOnly = True
            J204002.ReadOnly = True
            J204102.ReadOnly = True
            J200102.ReadOnly = True
            J200102.Visible = False
            J204402.ReadOnly = True
            J204502.ReadOnly = True
            J204003.ReadOnly = True
            J204103.ReadOnly = True
            J200103.ReadOnly = True
            J200103.Visible = False
            J204403.ReadOnly = True
            J204503.ReadOnly = True
            J204004.ReadOnly = True
            J204104.ReadOnly = True
            J200104.ReadOnly = True
            J200104.Visible = False
            J204404.ReadOnly = True
            J204504.ReadOnly = True
            J204005.ReadOnly = True
            J204105.ReadOnly = True
            J200105.ReadOnly = True
            J200105.Visible = False
            J204405.ReadOnly = True
            J204505.ReadOnly = True
            J204006.ReadOnly = True
            J204106.ReadOnly = True
            J200106.ReadOnly = True
            J200106.Visible = False
            J204406.ReadOnly = True
            J204506.ReadOnly = True
            J204007.ReadOnly = True
            J204107.ReadOnly = True
            J200107.ReadOnly = True
            J200107.Visible = False
            J204407.ReadOnly = True
            J204507.ReadOnly = True
            J204008.ReadOnly = True
            J204108.ReadOnly = True
            J200108.ReadOnly = True
            J200108.Visible = False
            J204408.ReadOnly = True
            J204508.ReadOnly = True
            J204009.ReadOnly = True
            J204109.ReadOnly = True
            J200109.ReadOnly = True
            J200109.Visible = False
            J204409.ReadOnly = True
            J204509.ReadOnly = True
            J2201.ReadOnly = True
            J2202.ReadOnly = True
            J2207.ReadOnly = True
            J2208.ReadOnly = True
            J2205.ReadOnly = True

            ' Selecting the whole content on focus lets a typed value replace the old one instead
            ' of being inserted into it.
            J0012.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            Text007.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J200101.Attributes.Add("onfocus", "this.select();")
            J204201.Attributes.Add("onfocus", "this.select();")
            J204701.Attributes.Add("onfocus", "this.select();")
            J204801.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")
            J204002.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J200102.Attributes.Add("onfocus", "this.select();")
            J204202.Attributes.Add("onfocus", "this.select();")
            J204702.Attributes.Add("onfocus", "this.select();")
            J204802.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")
            J204003.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J200103.Attributes.Add("onfocus", "this.select();")
            J204203.Attributes.Add("onfocus", "this.select();")
            J204703.Attributes.Add("onfocus", "this.select();")
            J204803.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")
            J204004.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J200104.Attributes.Add("onfocus", "this.select();")
            J204204.Attributes.Add("onfocus", "this.select();")
            J204704.Attributes.Add("onfocus", "this.select();")
            J204804.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")
            J204005.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J200105.Attributes.Add("onfocus", "this.select();")
            J204205.Attributes.Add("onfocus", "this.select();")
            J204705.Attributes.Add("onfocus", "this.select();")
            J204805.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")
            J204006.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J200106.Attributes.Add("onfocus", "this.select();")
            J204206.Attributes.Add("onfocus", "this.select();")
            J204706.Attributes.Add("onfocus", "this.select();")
            J204806.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")
            J204007.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J200107.Attributes.Add("onfocus", "this.select();")
            J204207.Attributes.Add("onfocus", "this.select();")
            J204707.Attributes.Add("onfocus", "this.select();")
            J204807.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")
            J204008.Attributes.Add("onfocus", "this.select();")
            J204108.Attributes.Add("onfocus", "this.select();")
            J200108.Attributes.Add("onfocus", "this.select();")
            J204208.Attributes.Add("onfocus", "this.select();")
            J204708.Attributes.Add("onfocus", "this.select();")
            J204808.Attributes.Add("onfocus", "this.select();")
            J204408.Attributes.Add("onfocus", "this.select();")
            J204508.Attributes.Add("onfocus", "this.select();")
            J204009.Attributes.Add("onfocus", "this.select();")
            J204109.Attributes.Add("onfocus", "this.select();")
            J200109.Attributes.Add("onfocus", "this.select();")
            J204209.Attributes.Add("onfocus", "this.select();")
            J204709.Attributes.Add("onfocus", "this.select();")
            J204809.Attributes.Add("onfocus", "this.select();")
            J204409.Attributes.Add("onfocus", "this.select();")
            J204509.Attributes.Add("onfocus", "this.select();")
            J2201.Attributes.Add("onfocus", "this.select();")
            J2202.Attributes.Add("onfocus", "this.select();")
            J2207.Attributes.Add("onfocus", "this.select();")
            J2208.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")
            Text005.Attributes.Add("onfocus", "this.select();")
            ' NENDO receives its year text from cm.GetWareki but stays hidden, so it only carries
            ' the value; the visible heading uses cm.GetWarekiR instead.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（合計）"
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The lookup condition uses the zero-padded code, so prefecture 5 gives "TCD = 05",
            ' which still compares as a number; the insurer name lookup filters on both HCD and
            ' TCD.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")


            ' Data_Set runs before the focus search so the boxes already hold their loaded values;
            ' its Boolean result is ignored, so a failed read still renders the page after the
            ' error message.
            Data_Set()

            ' Only two levels of the control tree are scanned, the page's direct children and
            ' their children, so a TextBox nested deeper is never considered.
            For Each c1 As Object In Me.Page.Controls
                For Each c2 As Object In c1.Controls
                    ' The full type name is compared, so subclasses of TextBox do not match;
                    ' Visible and ReadOnly are then read late-bound on the matched TextBox.
                    If c2.GetType.ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If c2.Visible = True And c2.ReadOnly = False Then
                            c2.Focus()
                            ' Exit For leaves only the inner loop, so the outer loop continues and
                            ' a later top-level container can call Focus on its own first editable
                            ' box.
                            Exit For
                        End If
                    End If
                Next
            Next


        Else                                'ポストバック処理

        End If

    End Sub

    ''' <summary>
    ''' Loads the screen on its own connection: it builds the query, connects, and when a row exists
    ''' reads only the first one into the controls through Gamen_Set. It returns True whether or not
    ''' a row was found, and False after an error has been shown.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim dr As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim db_fl As Boolean = False


        Data_Set = False

        'ＳＱＬ文の編集（SELECT）
        strSQL = Sql_Select_Set()

        Try
            'データベース・オープン
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' db_fl is set only after Connect returns, so the Catch disconnects only a connection
            ' that was actually opened.
            db_fl = True

            'SELECTの実行
            dr = db.ExecuteSql2(strSQL, -1)
            ' With no matching row the controls keep their markup values; with several rows only
            ' the first is shown.
            If dr.HasRows = True Then
                dr.Read()
                Gamen_Set(dr)
            End If

            'データベース・クローズ
            db.Disconnect()
            dr.Dispose()
            Return True
        Catch ex As Exception
            ' dr is still Nothing when the failure happens before ExecuteSql2 returns, hence the
            ' check before Dispose.
            If Not dr Is Nothing Then dr.Dispose()
            If db_fl = True Then db.Disconnect()
            JMsgBox("Data_Set", ex.Message)    'エラーの場合、メッセージを表示
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Variant for callers that already hold an open OdbcDbIf: it neither connects nor disconnects,
    ''' and instead of a message box it writes a log line and rethrows, leaving cleanup of db to the
    ''' caller.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        Data_Set = False

        ' Taken before the Try so the log line names this method, Data_Set.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        'ＳＱＬ文の編集（SELECT）
        strSQL = Sql_Select_Set()

        Try
            'SELECTの実行
            dr = db.ExecuteSql2(strSQL, -1)
            If dr.HasRows = True Then
                dr.Read()
                Gamen_Set(dr)
            End If

            dr.Dispose()
            Return True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The log record joins the client address, browser name and version, user id, page
            ' name, method name, and the exception source and message through
            ' cm.ErrorLogMessageFormat.
            Dim HostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, HostAddress, Browser, guserid, "J06031Z画", methodName, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Writes the screen back on its own connection inside one transaction. The new token goes into
    ''' gupdchk(0) first, then the statement from Sql_Update_Set_01 runs, and only after the commit
    ''' is the token copied to gupdchk(1) and the array stored in the session. Any failure rolls
    ''' back, shows the message and returns False.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim db As New OdbcDbIf
        Dim db_fl As Boolean = False

        Dim strSQL As String = ""

        Data_Update = False

        ' The time is read once, so the date part and the millisecond part of the token come from
        ' the same instant.
        Dim dtnow As DateTime = DateTime.Now
        ' Yields a 20-character token: the 19-character timestamp plus the millisecond, which is
        ' zero-padded to 3 digits. Only its first digit survives, so 7 ms gives "…:ss0" and 457 ms gives
        ' "…:ss4". The length is never below 20, so the Substring cannot throw.
        gupdchk(0) = dtnow.ToString("yyyy/MM/dd HH:mm:ss") & dtnow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'データベース・オープン
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Rollback and Disconnect in the Catch depend on this flag, so a failed Connect leaves
            ' nothing to undo.
            db_fl = True

            'トランザクションの開始
            db.BeginTransaction()

            'ＳＱＬ文の編集（UPDATE)
            strSQL = Sql_Update_Set_01()

            'UPDATEの実行
            If db.ExecuteSql5(strSQL, -1) = False Then
                ' A False result from ExecuteSql5 is reported as another user having processed the
                ' data; throwing sends it through the Catch, which rolls back the transaction.
                Throw (New Exception("他のユーザが処理しました。メニューに戻ってください。"))
            End If
            db.CommitTransaction()
            db.Disconnect()
            ' gupdchk(1) advances only here, after the commit, so a failed update leaves element 1
            ' at its earlier value while element 0 already holds the new token.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
            Exit Function

        Catch ex As Exception
            If db_fl = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
            Exit Function
        End Try

    End Function
    ''' <summary>
    ''' The same update on a caller-owned connection, with no connect, transaction or disconnect
    ''' here, so the caller commits or rolls back. The session token advances as soon as ExecuteSql5
    ''' succeeds, before the caller's commit; errors are logged and rethrown.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim strSQL As String = ""

        Data_Update = False

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim dtnow As DateTime = DateTime.Now
        gupdchk(0) = dtnow.ToString("yyyy/MM/dd HH:mm:ss") & dtnow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'ＳＱＬ文の編集（UPDATE)
            strSQL = Sql_Update_Set_01()

            'UPDATEの実行
            If db.ExecuteSql5(strSQL, -1) = False Then
                Throw (New Exception("他のユーザが処理しました。メニューに戻ってください。"))
            End If
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
            Exit Function

        Catch ex As Exception
            Dim HostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, HostAddress, Browser, guserid, "J06031Z画", methodName, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' 関連チェック
    ''' </summary>
    Private Function Data_Check() As Boolean


        ' Holds the first box to focus, taken from the first flagged row in the order the codes
        ' are checked below.
        Dim TextBox As TextBox

        ' Stays False only when an exception is caught; the success path returns True.
        Data_Check = False

        Dim c As New ClsCheck

        ' Open is called before the Try, so an exception from it leaves the method without
        ' reaching the Finally that calls Close. The keys copied onto c are the same
        ' session-derived fields the query uses.
        c.Open()
        c.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        c.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        c.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        c.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        c.gdiv = gdiv

        ' Every row marker is cleared first so only rows flagged by this run show "CHK"; because
        ' the clearing is inside the Try, a failed check leaves the markers blank.
        Try
            '前回エラー結果クリア
            J2042MK.Text = ""
            J2047MK.Text = ""
            J2048MK.Text = ""
            J2052MK.Text = ""
            J2057MK.Text = ""
            J2058MK.Text = ""
            J2062MK.Text = ""
            J2067MK.Text = ""
            J2068MK.Text = ""
            J2072MK.Text = ""
            J2077MK.Text = ""
            J2078MK.Text = ""
            J2082MK.Text = ""
            J2087MK.Text = ""
            J2088MK.Text = ""
            J2092MK.Text = ""
            J2097MK.Text = ""
            J2098MK.Text = ""
            J2102MK.Text = ""
            J2107MK.Text = ""
            J2108MK.Text = ""
            J2112MK.Text = ""
            J2117MK.Text = ""
            J2118MK.Text = ""
            J2122MK.Text = ""
            J2127MK.Text = ""
            J2128MK.Text = ""
            J2202MK.Text = ""
            J2207MK.Text = ""
            J2208MK.Text = ""

            TextBox = Nothing

            'エラーテーブルクリア
            c.HJERR削()
            ' The error tables are emptied before J06031ZCHK runs and HJERR作(9) follows it, and
            ' the Exist calls below name the HJERR table, so this order has to be kept.
            c.HJERRW削()

            'エラーチェック -----
            c.J06031ZCHK(0)

            'チェック後処理
            c.HJERR作(9)

            ' Each Exist call passes one error code with table HJERR, column ERRCD and the filter
            ' 正誤 = '△'. A True result puts "CHK" in the three markers of one row: nine codes map
            ' to nine rows, from EJ63110 for row 1 to EJ63164 for row 9. Row 1 uses markers J2042,
            ' J2047 and J2048, and each later row adds 10, so row 2 uses J2052, J2057 and J2058.
            If c.Exist(1, "EJ63110", "HJERR", "ERRCD", "正誤 = '△' ") Then
                '関連チェック(6-3-1-1）
                J2042MK.Text = "CHK"
                J2047MK.Text = "CHK"
                J2048MK.Text = "CHK"
                ' The Is Nothing test keeps the first flagged row's J2042 box as the target; if
                ' only EJ63112 and EJ63153 are flagged, focus goes to J204203, not J204207.
                If TextBox Is Nothing Then TextBox = J204201
            End If
            If c.Exist(1, "EJ63111", "HJERR", "ERRCD", "正誤 = '△' ") Then
                '関連チェック(6-3-1-2）
                J2052MK.Text = "CHK"
                J2057MK.Text = "CHK"
                J2058MK.Text = "CHK"
                If TextBox Is Nothing Then TextBox = J204202
            End If
            If c.Exist(1, "EJ63112", "HJERR", "ERRCD", "正誤 = '△' ") Then
                '関連チェック(6-3-1-3）
                J2062MK.Text = "CHK"
                J2067MK.Text = "CHK"
                J2068MK.Text = "CHK"
                If TextBox Is Nothing Then TextBox = J204203
            End If
            If c.Exist(1, "EJ63113", "HJERR", "ERRCD", "正誤 = '△' ") Then
                '関連チェック(6-3-1-4）
                J2072MK.Text = "CHK"
                J2077MK.Text = "CHK"
                J2078MK.Text = "CHK"
                If TextBox Is Nothing Then TextBox = J204204
            End If
            If c.Exist(1, "EJ63114", "HJERR", "ERRCD", "正誤 = '△' ") Then
                '関連チェック(6-3-1-5）
                J2082MK.Text = "CHK"
                J2087MK.Text = "CHK"
                J2088MK.Text = "CHK"
                If TextBox Is Nothing Then TextBox = J204205
            End If
            If c.Exist(1, "EJ63152", "HJERR", "ERRCD", "正誤 = '△' ") Then
                '関連チェック(6-3-1-11）
                J2092MK.Text = "CHK"
                J2097MK.Text = "CHK"
                J2098MK.Text = "CHK"
                If TextBox Is Nothing Then TextBox = J204206
            End If
            If c.Exist(1, "EJ63153", "HJERR", "ERRCD", "正誤 = '△' ") Then
                '関連チェック(6-3-1-12)
                J2102MK.Text = "CHK"
                J2107MK.Text = "CHK"
                J2108MK.Text = "CHK"
                If TextBox Is Nothing Then TextBox = J204207
            End If
            If c.Exist(1, "EJ63163", "HJERR", "ERRCD", "正誤 = '△' ") Then
                '関連チェック(6-3-1-13)
                J2112MK.Text = "CHK"
                J2117MK.Text = "CHK"
                J2118MK.Text = "CHK"
                If TextBox Is Nothing Then TextBox = J204208
            End If
            If c.Exist(1, "EJ63164", "HJERR", "ERRCD", "正誤 = '△' ") Then
                '関連チェック(6-3-1-14)
                J2122MK.Text = "CHK"
                J2127MK.Text = "CHK"
                J2128MK.Text = "CHK"
                If TextBox Is Nothing Then TextBox = J204209
            End If
            ' When no code was flagged, no box is given focus here.
            If Not TextBox Is Nothing Then
                TextBox.Focus()
            End If
            ' The print window opens whether or not any code was flagged, and the method returns
            ' True in both cases; False comes only from a caught exception.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Return True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
            Exit Function
        Finally
            ' Close runs on success and on error, because c was opened before the Try.
            c.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds the SELECT for one row of JISY07031 and aliases each column with a tb1_ prefix, so
    ''' the reader passed to Gamen_Set carries the aliased names.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""

        Sql_Select_Set = ""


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
        strSQL = strSQL & ",tb1.J204201 as tb1_J204201"
        strSQL = strSQL & ",tb1.J204202 as tb1_J204202"
        strSQL = strSQL & ",tb1.J204203 as tb1_J204203"
        strSQL = strSQL & ",tb1.J204204 as tb1_J204204"
        strSQL = strSQL & ",tb1.J204205 as tb1_J204205"
        strSQL = strSQL & ",tb1.J204206 as tb1_J204206"
        strSQL = strSQL & ",tb1.J204207 as tb1_J204207"
        strSQL = strSQL & ",tb1.J204208 as tb1_J204208"
        strSQL = strSQL & ",tb1.J204209 as tb1_J204209"
        strSQL = strSQL & ",tb1.J204701 as tb1_J204701"
        strSQL = strSQL & ",tb1.J204702 as tb1_J204702"
        strSQL = strSQL & ",tb1.J204703 as tb1_J204703"
        strSQL = strSQL & ",tb1.J204704 as tb1_J204704"
        strSQL = strSQL & ",tb1.J204705 as tb1_J204705"
        strSQL = strSQL & ",tb1.J204706 as tb1_J204706"
        strSQL = strSQL & ",tb1.J204707 as tb1_J204707"
        strSQL = strSQL & ",tb1.J204708 as tb1_J204708"
        strSQL = strSQL & ",tb1.J204709 as tb1_J204709"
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
        strSQL = strSQL & ",tb1.J204801 as tb1_J204801"
        strSQL = strSQL & ",tb1.J204802 as tb1_J204802"
        strSQL = strSQL & ",tb1.J204803 as tb1_J204803"
        strSQL = strSQL & ",tb1.J204804 as tb1_J204804"
        strSQL = strSQL & ",tb1.J204805 as tb1_J204805"
        strSQL = strSQL & ",tb1.J204806 as tb1_J204806"
        strSQL = strSQL & ",tb1.J204807 as tb1_J204807"
        strSQL = strSQL & ",tb1.J204808 as tb1_J204808"
        strSQL = strSQL & ",tb1.J204809 as tb1_J204809"
        strSQL = strSQL & ",tb1.J200101 as tb1_J200101"
        strSQL = strSQL & ",tb1.J200102 as tb1_J200102"
        strSQL = strSQL & ",tb1.J200103 as tb1_J200103"
        strSQL = strSQL & ",tb1.J200104 as tb1_J200104"
        strSQL = strSQL & ",tb1.J200105 as tb1_J200105"
        strSQL = strSQL & ",tb1.J200106 as tb1_J200106"
        strSQL = strSQL & ",tb1.J200107 as tb1_J200107"
        strSQL = strSQL & ",tb1.J200108 as tb1_J200108"
        strSQL = strSQL & ",tb1.J200109 as tb1_J200109"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.J2201 as tb1_J2201"
        strSQL = strSQL & ",tb1.J2202 as tb1_J2202"
        strSQL = strSQL & ",tb1.J2207 as tb1_J2207"
        strSQL = strSQL & ",tb1.J2208 as tb1_J2208"
        strSQL = strSQL & ",tb1.J2205 as tb1_J2205"
        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"

        strSQL = strSQL & " from JISY07031" & " as tb1"
        ' NENDO is compared as a quoted string made from the date field by & conversion, while TCD
        ' and HCD are compared as bare numbers. The filter also requires HCD between 300 and 887
        ' and DIV = 02, so an insurer number of 150 returns no row, and Data_Set then leaves the
        ' screen unfilled while still returning True.
        strSQL = strSQL & " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "" & " and " & " tb1.HCD between 300 and 887" & " and " & " tb1.DIV = 02"
        strSQL = strSQL & ";"

        Return strSQL

    End Function

End Class
