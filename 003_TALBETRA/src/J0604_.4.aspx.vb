' Shows and checks one row of the breakdown table JISY07041 for the fiscal year, prefecture code
' and insurer code held in the session's Param object. Page_Load copies those keys into page
' fields, sets up the form once, and calls Data_Set, which builds its query with Sql_Select_Set
' and fills the controls through Gamen_Set. Data_Check runs the ClsCheck rules, marks the fields
' that have errors and opens the error print window. Data_Update and the Data_Set overload that
' takes a connection use a connection the caller opens, and they log and rethrow errors instead of
' showing them. Session "UpdChk" carries the update stamp between requests.
Imports TALBETRA.ClsCommon
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class J0604画
    Inherits System.Web.UI.Page

#Region " Page_Load "
    ''' <summary>
    ''' Runs on every request. The session keys and the stamp are copied on each one, but the form
    ''' setup, the master lookups and the first data load happen only on the first GET.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing Param object means the session has expired or was never set up. The user goes
        ' back to the login page with mode=timeout.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm is the shared parameter object. Data_Check later changes pm.gikbn1 and writes pm
            ' back to Session("Param"), so other pages see that change.
            pm = Session("Param")
        End If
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

        ' The key is a 4-digit year, a 6-digit year and month, then the prefecture, insurer and
        ' division codes zero-padded to 2, 3 and 2 digits. That gives 17 characters; for example,
        ' prefecture 1, insurer 7 and division 4 add "01", "007" and "04". A code wider than its
        ' pad, such as insurer 1234, is not cut, so the key then gets longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' The stamp array is restored only when the session holds one. Data_Update writes into
        ' gupdchk(0) and gupdchk(1), so it relies on this array having been stored earlier.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' TextBox text and control settings persist through postbacks, so this setup and Data_Set
        ' run only on the first load. A postback keeps what the user typed instead of reloading it
        ' from the database.
        If Not IsPostBack Then
            '初期設定
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When pm.gLock is 1 the screen is view-only. The register and check buttons are
            ' hidden, and the back button loses its unsaved-data confirm because nothing can be
            ' saved.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '年度
            NENDO.Visible = False

            'テキストボックス入力禁止
            J5253.ReadOnly = True
            ' Together with J5253 just above, these boxes are display-only. Four of them (J5261,
            ' J5262, J5301, J5302) still get CHK marks in Data_Check, but they are never chosen as
            ' the focus target there.
            J5293.ReadOnly = True
            J5333.ReadOnly = True
            J5443.ReadOnly = True
            J5222.ReadOnly = True
            J5232.ReadOnly = True
            J5301.ReadOnly = True
            J5302.ReadOnly = True
            J5303.ReadOnly = True
            J5451.ReadOnly = True
            J5452.ReadOnly = True
            J5453.ReadOnly = True
            J5323.ReadOnly = True
            J5261.ReadOnly = True
            J5262.ReadOnly = True
            J5263.ReadOnly = True
            J5471.ReadOnly = True
            J5472.ReadOnly = True
            J5473.ReadOnly = True
            J5283.ReadOnly = True
            J5371.ReadOnly = True
            J5372.ReadOnly = True
            J5373.ReadOnly = True
            J5381.ReadOnly = True
            J5382.ReadOnly = True
            J5383.ReadOnly = True
            J5393.ReadOnly = True
            J5401.ReadOnly = True
            J5402.ReadOnly = True
            J5403.ReadOnly = True
            J5411.ReadOnly = True
            J5412.ReadOnly = True
            J5413.ReadOnly = True
            J5423.ReadOnly = True
            J5501.ReadOnly = True
            J5511.ReadOnly = True
            J5433.ReadOnly = True
            J5434.ReadOnly = True
            J5534.ReadOnly = True
            J5541.ReadOnly = True
            J5551.ReadOnly = True
            ' With pm.gken equal to 1, these four boxes get a white background.
            If pm.gken = 1 Then
                J5252.BackColor = System.Drawing.Color.White
                J5292.BackColor = System.Drawing.Color.White
                J5332.BackColor = System.Drawing.Color.White
                J5442.BackColor = System.Drawing.Color.White
            End If
            ' J5531 to J5533 stay editable only for prefecture 13 together with insurer 303. Every
            ' other pair gets these three locked and shaded #FFFFC0.
            If Not (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 303) Then
                J5531.ReadOnly = True
                J5532.ReadOnly = True
                J5533.ReadOnly = True
                J5531.Style.Add("background-color", "#FFFFC0")
                J5532.Style.Add("background-color", "#FFFFC0")
                J5533.Style.Add("background-color", "#FFFFC0")
            End If
            '全選択
            J5251.Attributes.Add("onfocus", "this.select();")
            ' Every box, read-only or not, selects its whole content on focus, so typing replaces
            ' the old value instead of adding to it.
            J5252.Attributes.Add("onfocus", "this.select();")
            J5253.Attributes.Add("onfocus", "this.select();")
            J5291.Attributes.Add("onfocus", "this.select();")
            J5292.Attributes.Add("onfocus", "this.select();")
            J5293.Attributes.Add("onfocus", "this.select();")
            J5331.Attributes.Add("onfocus", "this.select();")
            J5332.Attributes.Add("onfocus", "this.select();")
            J5333.Attributes.Add("onfocus", "this.select();")
            J5441.Attributes.Add("onfocus", "this.select();")
            J5442.Attributes.Add("onfocus", "this.select();")
            J5443.Attributes.Add("onfocus", "this.select();")
            J5222.Attributes.Add("onfocus", "this.select();")
            J5232.Attributes.Add("onfocus", "this.select();")
            J5242.Attributes.Add("onfocus", "this.select();")
            J5301.Attributes.Add("onfocus", "this.select();")
            J5302.Attributes.Add("onfocus", "this.select();")
            J5303.Attributes.Add("onfocus", "this.select();")
            J5451.Attributes.Add("onfocus", "this.select();")
            J5452.Attributes.Add("onfocus", "this.select();")
            J5453.Attributes.Add("onfocus", "this.select();")
            J5321.Attributes.Add("onfocus", "this.select();")
            J5322.Attributes.Add("onfocus", "this.select();")
            J5323.Attributes.Add("onfocus", "this.select();")
            J5261.Attributes.Add("onfocus", "this.select();")
            J5262.Attributes.Add("onfocus", "this.select();")
            J5263.Attributes.Add("onfocus", "this.select();")
            J5471.Attributes.Add("onfocus", "this.select();")
            J5472.Attributes.Add("onfocus", "this.select();")
            J5473.Attributes.Add("onfocus", "this.select();")
            J5281.Attributes.Add("onfocus", "this.select();")
            J5282.Attributes.Add("onfocus", "this.select();")
            J5283.Attributes.Add("onfocus", "this.select();")
            J5371.Attributes.Add("onfocus", "this.select();")
            J5372.Attributes.Add("onfocus", "this.select();")
            J5373.Attributes.Add("onfocus", "this.select();")
            J5381.Attributes.Add("onfocus", "this.select();")
            J5382.Attributes.Add("onfocus", "this.select();")
            J5383.Attributes.Add("onfocus", "this.select();")
            J5391.Attributes.Add("onfocus", "this.select();")
            J5392.Attributes.Add("onfocus", "this.select();")
            J5393.Attributes.Add("onfocus", "this.select();")
            J5401.Attributes.Add("onfocus", "this.select();")
            J5402.Attributes.Add("onfocus", "this.select();")
            J5403.Attributes.Add("onfocus", "this.select();")
            J5411.Attributes.Add("onfocus", "this.select();")
            J5412.Attributes.Add("onfocus", "this.select();")
            J5413.Attributes.Add("onfocus", "this.select();")
            J5421.Attributes.Add("onfocus", "this.select();")
            J5422.Attributes.Add("onfocus", "this.select();")
            J5423.Attributes.Add("onfocus", "this.select();")
            J5501.Attributes.Add("onfocus", "this.select();")
            J5511.Attributes.Add("onfocus", "this.select();")
            J5521.Attributes.Add("onfocus", "this.select();")
            J5431.Attributes.Add("onfocus", "this.select();")
            J5432.Attributes.Add("onfocus", "this.select();")
            J5433.Attributes.Add("onfocus", "this.select();")
            J5434.Attributes.Add("onfocus", "this.select();")
            J5531.Attributes.Add("onfocus", "this.select();")
            J5532.Attributes.Add("onfocus", "this.select();")
            J5533.Attributes.Add("onfocus", "this.select();")
            J5534.Attributes.Add("onfocus", "this.select();")
            J5541.Attributes.Add("onfocus", "this.select();")
            J5551.Attributes.Add("onfocus", "this.select();")
            J5561.Attributes.Add("onfocus", "this.select();")

            '制御データの取得
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　療養給付費等補助金対象費用額内訳表（国民健康保険組合）"
            ' The codes are zero-padded for display and placed unquoted into the Refer filters, so
            ' the lookups compare numbers ("TCD = 01"). The insurer name is looked up by both
            ' insurer and prefecture code.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Its Boolean result is ignored here. A read error has already been shown by JMsgBox
            ' inside Data_Set, and the page still renders.
            Data_Set()
            'フォーカス設定
            Dim wct As Object
            Dim ct1 As Object
            ' Looks two levels deep for the first visible, editable TextBox. Exit For ends only
            ' the inner loop, so the scan goes on with the next top-level control and may call
            ' Focus again.
            For Each wct In Page.Controls
                For Each ct1 In wct.Controls
                    ' The type test comes first with AndAlso, so the late-bound ReadOnly property
                    ' is read only on objects that really are TextBoxes. Objects without that
                    ' property would throw at run time.
                    If ct1.GetType.ToString = "System.Web.UI.WebControls.TextBox" AndAlso (ct1.Visible = True And ct1.ReadOnly = False) Then
                        ct1.Focus()
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub
#End Region

#Region "Data_Set"
    ''' <summary>
    ''' Opens and closes its own connection, runs the select and fills the form from the first row.
    ''' It returns True when no exception occurs, even if no row matched. In that case the controls
    ''' keep whatever they held before.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dbRead As Odbc.OdbcDataReader = Nothing
        Dim sqlSTRING As String = ""
        Dim funcOK As Boolean = False
        Dim db As New OdbcDbIf


        '取得SQL分設定呼出
        sqlSTRING = Sql_Select_Set()
        'データベースアクセスとデータ取得
        Try
            ' The connection belongs to this method alone. The inner Finally disconnects it even
            ' when ExecuteSql2 or Gamen_Set throws.
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            Try
                dbRead = db.ExecuteSql2(sqlSTRING, -1)
                ' With no matching row, Gamen_Set is skipped, so the form stays at its markup
                ' defaults.
                If dbRead.HasRows Then

                    ' Only the first row is read. The where clause fixes year, prefecture and
                    ' insurer, so at most one row per key is expected.
                    Call dbRead.Read()

                    Gamen_Set(dbRead)

                End If
            Finally
                ' Disconnect runs before the reader is disposed. Both run on success and on
                ' failure, and the Nothing test covers ExecuteSql2 throwing before dbRead was set.
                db.Disconnect()
                If dbRead IsNot Nothing Then
                    dbRead.Dispose()
                End If
            End Try

            funcOK = True
        Catch ex As Exception
            ' Any error becomes a message box and a False result. Nothing is logged and nothing is
            ' rethrown, so Page_Load goes on.
            JMsgBox("Data_Set", ex.Message)
        End Try
        Return funcOK
    End Function

    ''' <summary>
    ''' Same read as the version with no arguments, but on a connection the caller owns and closes.
    ''' Errors are written to the log and passed up instead of being shown.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim dbRead As Odbc.OdbcDataReader = Nothing
        Dim sqlSTRING As String = ""
        Dim funcOK As Boolean = False
        ' The running method's name (Data_Set) goes into the error log line as the place of
        ' failure.
        Dim ss As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        '取得SQL分設定呼出
        sqlSTRING = Sql_Select_Set()

        'データベースアクセスとデータ取得
        Try
            dbRead = db.ExecuteSql2(sqlSTRING, -1)
            If dbRead.HasRows Then

                Call dbRead.Read()

                Gamen_Set(dbRead)

            End If
            ' Only the reader is disposed here. The connection is left open for the caller's
            ' further steps.
            dbRead.Dispose()

            funcOK = True
        Catch ex As Exception
            If dbRead IsNot Nothing Then dbRead.Dispose()
            Dim ﾕｰｻﾞ情報 As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim ﾌﾞﾗｳｻﾞ情報 As String = Request.Browser.Browser + Request.Browser.Version
            ' The log line holds the client IP, the browser name and version, the user id, the
            ' screen id, the method name and the exception's source and message, in
            ' cm.ErrorLogMessageFormat.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ﾕｰｻﾞ情報, ﾌﾞﾗｳｻﾞ情報, guserid, "J0604画", ss, ex.Source, ex.Message))
            ' Rethrowing lets the caller decide how to end its work on the shared connection once
            ' the failure is logged.
            Throw ex
        End Try
        Return funcOK
    End Function
#End Region

#Region " Data_Update "
    ''' <summary>
    ''' Builds a fresh stamp, runs the update on the caller's connection and, when at least one row
    ''' changed, makes the stamp current in memory and in the session.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim sqlSTRING As String = ""
        Dim funcOK As Boolean = False
        Dim ss As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim dw As DateTime = DateTime.Now

        ' The stamp is the 19-character date and time followed by the millisecond padded to 3 digits,
        ' so Substring(0, 20) keeps only its first digit. Millisecond 456 gives a final 4, and
        ' 7 gives 0 and 700 gives 7. The text always has at least 20 characters, so the cut never
        ' fails.
        gupdchk(0) = dw.ToString("yyyy/MM/dd HH:mm:ss") & dw.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        'データベースアクセスとデータ取得
        Try
            '取得SQL分設定呼出
            sqlSTRING = Sql_Update_Set_01()
            ' A zero result is treated as another user having already handled the record. The
            ' thrown message tells the user to go back to the menu, and the stamps are left as
            ' they were.
            If db.ExecuteSql5(sqlSTRING, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Only after a successful update does the new stamp become the baseline in gupdchk(1).
            ' Storing the array in the session lets the next request compare against it.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            funcOK = True
        Catch ex As Exception
            Dim ﾕｰｻﾞ情報 As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim ﾌﾞﾗｳｻﾞ情報 As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ﾕｰｻﾞ情報, ﾌﾞﾗｳｻﾞ情報, guserid, "J0604画", ss, ex.Source, ex.Message))
            Throw ex
        End Try

        Return funcOK

    End Function
#End Region

#Region "Data_Check"
    ''' <summary>
    ''' Runs the ClsCheck rules for the current keys, turns each flagged error code into a CHK mark
    ''' beside its field and opens the error print window. It returns False when any step inside the
    ''' Try fails.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim funcOK As Boolean = False
        Dim hj As ClsCheck

        '初期設定
        hj = New ClsCheck
        ' Open and the key copies sit before the Try, so a failure there goes to the caller
        ' instead of JMsgBox, and the Finally Close is not reached.
        hj.Open()
        hj.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        hj.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        hj.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
        hj.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
        hj.gdiv = gdiv

        Dim wts As TextBox = Nothing

        'チェックリストマーク初期化
        Try
            ' Mark labels keep their text across postbacks, so all twenty marks that the checks
            ' below can set are cleared first. Without this, fixed fields would still show CHK
            ' from an earlier run.
            J5261MK.Text = ""
            J5262MK.Text = ""

            J5281MK.Text = ""
            J5282MK.Text = ""
            J5291MK.Text = ""
            J5292MK.Text = ""
            J5301MK.Text = ""
            J5302MK.Text = ""
            J5321MK.Text = ""
            J5331MK.Text = ""
            J5332MK.Text = ""
            J5391MK.Text = ""

            J5421MK.Text = ""
            J5431MK.Text = ""
            J5432MK.Text = ""
            J5441MK.Text = ""
            J5442MK.Text = ""

            J5322MK.Text = ""
            J5392MK.Text = ""
            J5422MK.Text = ""

            wts = Nothing

            'チェック・エラー発生チェック
            hj.HJERR削()  'チェックリスト
            ' The checklist and the error file are both emptied before J06040CHK runs, so each
            ' run's results are not mixed with an earlier run's.
            hj.HJERRW削()  'エラーファイル
            hj.J06040CHK(0)   'チェックロジック
            hj.HJERR作(21)                            '一旦、すべてのチェックリストHJERRを印字する

            'チェックリストマーク表示
            If hj.Exist(1, "EJ64015", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' Each Exist call asks whether HJERR has this error code in column ERRCD with 正誤 =
                ' '△'. A hit sets the mark. The first hit in the order of these calls, not screen
                ' order, becomes the focus target; for example, hits on EJ64021 and EJ64013 focus
                ' J5332.
                J5291MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5291
                End If
            End If
            If hj.Exist(1, "EJ64016", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5292MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5292
                End If
            End If
            If hj.Exist(1, "EJ64020", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5331MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5331
                End If
            End If
            If hj.Exist(1, "EJ64021", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5332MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5332
                End If
            End If
            If hj.Exist(1, "EJ64029", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5441MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5441
                End If
            End If
            If hj.Exist(1, "EJ64030", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5442MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5442
                End If
            End If
            If hj.Exist(1, "EJ64019", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5321MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5321
                End If
            End If
            If hj.Exist(1, "EJ64031", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5322MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5322
                End If
            End If
            If hj.Exist(1, "EJ64013", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5281MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5281
                End If
            End If
            If hj.Exist(1, "EJ64014", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5282MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5282
                End If
            End If
            If hj.Exist(1, "EJ64025", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5391MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5391
                End If
            End If
            If hj.Exist(1, "EJ64032", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5392MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5392
                End If
            End If
            If hj.Exist(1, "EJ64026", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5421MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5421
                End If
            End If
            If hj.Exist(1, "EJ64033", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5422MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5422
                End If
            End If
            If hj.Exist(1, "EJ64027", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5431MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5431
                End If
            End If
            If hj.Exist(1, "EJ64028", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5432MK.Text = "CHK"
                If wts Is Nothing Then
                    wts = J5432
                End If
            End If
            ' The last four codes set marks only. Their boxes are read-only from Page_Load, so
            ' they never become the focus target.
            If hj.Exist(1, "EJ64009", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5261MK.Text = "CHK"
            End If
            If hj.Exist(1, "EJ64010", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5262MK.Text = "CHK"
            End If
            If hj.Exist(1, "EJ64017", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5301MK.Text = "CHK"
            End If
            If hj.Exist(1, "EJ64018", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5302MK.Text = "CHK"
            End If

            ' When no error was flagged, focus stays where it was.
            If wts IsNot Nothing Then
                wts.Focus()
            End If

            ' pm.gikbn1 is set to 2 and pm saved back to the session before the print window
            ' opens, so the JPRINT page reads the new value from the session.
            pm.gikbn1 = 2
            Session("Param") = pm
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            funcOK = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on success and on failure once Open has succeeded.
            hj.Close()
        End Try

        Return funcOK

    End Function
#End Region

#Region "Sql_Select"
    ''' <summary>
    ''' Selects every stored field of JISY07041 plus UPDCHK, each column aliased with a tb1_ prefix,
    ''' for the current year, prefecture and insurer.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim stSqlSTRING As String = ""

        stSqlSTRING = "select "
        stSqlSTRING += " tb1.NENDO as tb1_NENDO"
        stSqlSTRING += ",tb1.TCD as tb1_TCD"
        stSqlSTRING += ",tb1.HCD as tb1_HCD"
        stSqlSTRING += ",tb1.J5251 as tb1_J5251"
        stSqlSTRING += ",tb1.J5252 as tb1_J5252"
        stSqlSTRING += ",tb1.J5242 as tb1_J5242"
        stSqlSTRING += ",tb1.J5281 as tb1_J5281"
        stSqlSTRING += ",tb1.J5291 as tb1_J5291"
        stSqlSTRING += ",tb1.J5292 as tb1_J5292"
        stSqlSTRING += ",tb1.J5282 as tb1_J5282"
        stSqlSTRING += ",tb1.J5331 as tb1_J5331"
        stSqlSTRING += ",tb1.J5332 as tb1_J5332"
        stSqlSTRING += ",tb1.J5441 as tb1_J5441"
        stSqlSTRING += ",tb1.J5442 as tb1_J5442"
        stSqlSTRING += ",tb1.J5321 as tb1_J5321"
        stSqlSTRING += ",tb1.J5391 as tb1_J5391"
        stSqlSTRING += ",tb1.J5421 as tb1_J5421"
        stSqlSTRING += ",tb1.J5431 as tb1_J5431"
        stSqlSTRING += ",tb1.J5432 as tb1_J5432"
        stSqlSTRING += ",tb1.J5322 as tb1_J5322"
        stSqlSTRING += ",tb1.J5392 as tb1_J5392"
        stSqlSTRING += ",tb1.J5422 as tb1_J5422"
        stSqlSTRING += ",tb1.J5521 as tb1_J5521"
        stSqlSTRING += ",tb1.J5561 as tb1_J5561"
        stSqlSTRING += ",tb1.J5531 as tb1_J5531"
        stSqlSTRING += ",tb1.J5532 as tb1_J5532"
        stSqlSTRING += ",tb1.J5533 as tb1_J5533"
        stSqlSTRING += ",tb1.J5253 as tb1_J5253"
        stSqlSTRING += ",tb1.J5293 as tb1_J5293"
        stSqlSTRING += ",tb1.J5333 as tb1_J5333"
        stSqlSTRING += ",tb1.J5443 as tb1_J5443"
        stSqlSTRING += ",tb1.J5222 as tb1_J5222"
        stSqlSTRING += ",tb1.J5232 as tb1_J5232"
        stSqlSTRING += ",tb1.J5301 as tb1_J5301"
        stSqlSTRING += ",tb1.J5302 as tb1_J5302"
        stSqlSTRING += ",tb1.J5303 as tb1_J5303"
        stSqlSTRING += ",tb1.J5451 as tb1_J5451"
        stSqlSTRING += ",tb1.J5452 as tb1_J5452"
        stSqlSTRING += ",tb1.J5453 as tb1_J5453"
        stSqlSTRING += ",tb1.J5323 as tb1_J5323"
        stSqlSTRING += ",tb1.J5261 as tb1_J5261"
        stSqlSTRING += ",tb1.J5262 as tb1_J5262"
        stSqlSTRING += ",tb1.J5263 as tb1_J5263"
        stSqlSTRING += ",tb1.J5471 as tb1_J5471"
        stSqlSTRING += ",tb1.J5472 as tb1_J5472"
        stSqlSTRING += ",tb1.J5473 as tb1_J5473"
        stSqlSTRING += ",tb1.J5283 as tb1_J5283"
        stSqlSTRING += ",tb1.J5371 as tb1_J5371"
        stSqlSTRING += ",tb1.J5372 as tb1_J5372"
        stSqlSTRING += ",tb1.J5373 as tb1_J5373"
        stSqlSTRING += ",tb1.J5381 as tb1_J5381"
        stSqlSTRING += ",tb1.J5382 as tb1_J5382"
        stSqlSTRING += ",tb1.J5383 as tb1_J5383"
        stSqlSTRING += ",tb1.J5393 as tb1_J5393"
        stSqlSTRING += ",tb1.J5401 as tb1_J5401"
        stSqlSTRING += ",tb1.J5402 as tb1_J5402"
        stSqlSTRING += ",tb1.J5403 as tb1_J5403"
        stSqlSTRING += ",tb1.J5411 as tb1_J5411"
        stSqlSTRING += ",tb1.J5412 as tb1_J5412"
        stSqlSTRING += ",tb1.J5413 as tb1_J5413"
        stSqlSTRING += ",tb1.J5423 as tb1_J5423"
        stSqlSTRING += ",tb1.J5501 as tb1_J5501"
        stSqlSTRING += ",tb1.J5511 as tb1_J5511"
        stSqlSTRING += ",tb1.J5433 as tb1_J5433"
        stSqlSTRING += ",tb1.J5434 as tb1_J5434"
        stSqlSTRING += ",tb1.J5534 as tb1_J5534"
        stSqlSTRING += ",tb1.J5541 as tb1_J5541"
        stSqlSTRING += ",tb1.J5551 as tb1_J5551"

        ' UPDCHK is read with the data, so the stamp stored with the row comes back along with the
        ' values.
        stSqlSTRING += ",tb1.UPDCHK as tb1_UPDCHK"

        stSqlSTRING += " from JISY07041 as tb1"

        ' The year is quoted and goes in through VB's Date-to-String conversion, while the codes
        ' go in as plain numbers. The extra range test means only insurer codes 300 to 887 can
        ' match. For example, 303 can return a row, but 250 returns none, and the form is then
        ' left as it was.
        stSqlSTRING += "  where tb1.NENDO =  '" & Me.gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD between 300 and 887"
        stSqlSTRING += ";"

        Return stSqlSTRING
    End Function
#End Region

End Class
