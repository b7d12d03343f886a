' Backs an ASP.NET entry page for one prefecture, insurer and year. Page_Load takes the shared
' parameter object from session, copies its keys into page fields and locks most inputs; on first
' load it also fills the headings and the form through Data_Set. Data_Set and Data_Update each
' come in two forms: one opens and closes its own ODBC connection and reports errors in a message
' box, while the other works on a connection the caller passes in, logs the error and throws it
' again. Data_Update stamps gupdchk before writing and stores it in session only after success.
' Data_Check runs ClsCheck validation, marks failing fields with ERR and opens the error print
' window.
Imports System.Data.Odbc

Partial Public Class J01画2
    Inherits System.Web.UI.Page

#Region " 個別クラス作成 "
#End Region


#Region " Page_Load "
    ''' <summary>
    ''' 初期表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without the parameter object the session has expired, so the user is sent to the login
        ' page in timeout mode; Redirect with its default end of response stops the request here,
        ' so the copies below never read a null pm.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            Me.pm = Session("Param")
        End If

        ' The lookups, checks and updates below read these page fields rather than pm, so they are
        ' copied on every request, postbacks included.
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

        'ﾁｪｯｸキー
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & _
                    gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
                    gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                    gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & _
                    gdiv.ToString("d2")

        '更新チェック対象の保持
        If Not Session("UpdChk") Is Nothing Then
            ' UpdChk holds the stamp array kept between requests; Data_Update writes element 0
            ' before updating and copies it to element 1 once the row is updated. If the session
            ' has none, gupdchk keeps whatever value it already had.
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' The setup below runs only on the first request for the page; on postbacks it is not
        ' redone.
        If Not IsPostBack Then

            '**********ADD START 2019/07/01**********************************************************'
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When the shared lock flag is 1 the page is view-only: the register and check buttons
            ' are hidden, and the back button leaves without the unsaved-data confirmation.
            If CInt(pm.gLock) = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            '**********ADD START 2019/07/01**********************************************************'

            '制御
            J0901.ReadOnly = True '不変なので変更不可

            ' J0901 is both read-only and hidden, so it never takes input or the initial focus.
            J0901.Visible = False
            ' Fields made read-only here still get the select-on-focus handler below, but the
            ' focus search at the end of Page_Load passes over them.
            J0031.ReadOnly = True
            J0036.ReadOnly = True
            J0111.ReadOnly = True

            J0138.ReadOnly = True
            J0139.ReadOnly = True

            J0041.ReadOnly = True
            J0042.ReadOnly = True
            J0043.ReadOnly = True
            J0051.ReadOnly = True
            J0053.ReadOnly = True
            J0054.ReadOnly = True
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0063.ReadOnly = True
            J0064.ReadOnly = True
            J0065.ReadOnly = True
            J0066.ReadOnly = True
            J0071.ReadOnly = True
            J0072.ReadOnly = True
            J0073.ReadOnly = True
            J0074.ReadOnly = True
            J0081.ReadOnly = True
            J0083.ReadOnly = True
            J0084.ReadOnly = True
            J0091.ReadOnly = True
            J0093.ReadOnly = True
            J0094.ReadOnly = True
            J0141.ReadOnly = True
            J0143.ReadOnly = True
            J0144.ReadOnly = True
            J0121.ReadOnly = True
            J0123.ReadOnly = True
            J0124.ReadOnly = True

            J0171.ReadOnly = True
            J0173.ReadOnly = True
            J0174.ReadOnly = True

            J0160.ReadOnly = True

            Dim dblJ0901 As Double = CDbl(cm.Refer("JISY01", "J0901", "NENDO = '" & gﾈﾝﾄﾞ & "'   And  TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "   And  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""))

            Dim 判定 As Boolean
            判定 = (cm.Refer("運用環境", "SYSTEM", "", "") = 1 And cm.Refer("運用環境", "ZKM", "", "") = 1) Or
             (cm.Refer("運用環境", "SYSTEM", "", "") = 2 And cm.Refer("保険者マスタ", "ZKM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "   And  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 1)

            'TABキーでの項目移動用
            J0901.Attributes.Add("onfocus", "this.select();")
            ' Selecting the whole value on focus lets a user who tabs into a box overwrite it by
            ' typing, without clearing it first.
            J0021.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0024.Attributes.Add("onfocus", "this.select();")
            J0034.Attributes.Add("onfocus", "this.select();")
            J0035.Attributes.Add("onfocus", "this.select();")
            J0036.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0134.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0136.Attributes.Add("onfocus", "this.select();")
            J0137.Attributes.Add("onfocus", "this.select();")
            J0138.Attributes.Add("onfocus", "this.select();")
            J0139.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0043.Attributes.Add("onfocus", "this.select();")
            J0160.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0054.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0063.Attributes.Add("onfocus", "this.select();")
            J0064.Attributes.Add("onfocus", "this.select();")
            J0065.Attributes.Add("onfocus", "this.select();")
            J0066.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0074.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0084.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0094.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0143.Attributes.Add("onfocus", "this.select();")
            J0144.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0123.Attributes.Add("onfocus", "this.select();")
            J0124.Attributes.Add("onfocus", "this.select();")
            J0171.Attributes.Add("onfocus", "this.select();")
            J0172.Attributes.Add("onfocus", "this.select();")
            J0173.Attributes.Add("onfocus", "this.select();")
            J0174.Attributes.Add("onfocus", "this.select();")

            '年度
            NENDO.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"

            '被保険者情報 
            '都道府県番号
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            '都道府県名
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            '保険者番号
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            '保険者名
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Data_Set runs after the headings are filled and loads the saved record, if there is
            ' one, into the inputs through Gamen_Set.
            Data_Set()

            ' Focus goes to the first visible, editable TextBox among the direct children of each
            ' top-level page control; containers nested deeper than that are not searched.
            For Each objControl In Me.Page.Controls

                For Each objControls In objControl.Controls
                    If objControls.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If objControls.Visible = True And objControls.ReadOnly = False Then
                            objControls.Focus()
                            ' Exit For leaves only the inner loop, so the outer loop still moves
                            ' on to the next top-level control and may focus a box there as well.
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub
#End Region


#Region " グリッドセット "
    ''' <summary>
    ''' Opens its own connection, reads at most one row from Sql_Select_Set and hands it to
    ''' Gamen_Set; an empty result still returns True and leaves the form as it is. Any failure is
    ''' shown with JMsgBox and returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim rsDb As Odbc.OdbcDataReader = Nothing

        Dim sqlstr As String = ""

        Dim db As OdbcDbIf = New OdbcDbIf()

        Data_Set = False

        sqlstr = Sql_Select_Set()
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            rsDb = db.ExecuteSql2(sqlstr, -1)
            If rsDb.HasRows Then
                rsDb.Read()

                '画面セット
                Gamen_Set(rsDb)
            End If

            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' Finally runs on success and failure alike, so the reader is released and the
            ' connection closed even when the query or Gamen_Set throws.
            If Not rsDb Is Nothing Then rsDb.Dispose()
            db.Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Works on a connection the caller has already opened and neither connects nor disconnects it,
    ''' so it can run inside the caller's transaction.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim rsDb As Odbc.OdbcDataReader = Nothing

        Dim sqlstr As String = ""

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Data_Set = False

        sqlstr = Sql_Select_Set()

        Try
            rsDb = db.ExecuteSql2(sqlstr, -1)

            If rsDb.HasRows Then

                rsDb.Read()

                '画面セット
                Gamen_Set(rsDb)
            End If

            ' The reader is disposed here on success and in the catch block on failure, because
            ' the connection stays open for the caller's further commands.
            rsDb.Dispose()

            Data_Set = True
        Catch ex As Exception
            If rsDb IsNot Nothing Then rsDb.Dispose()

            ' The error log line records client address, browser name and version, user id, page,
            ' method, source and message; the exception is then rethrown so the caller decides
            ' what to roll back.
            Dim host = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host, browser, guserid, "J01画2", methodName, ex.Source, ex.Message))

            Throw ex
        End Try
    End Function
#End Region

#Region " 実更新処理 "
    ''' <summary>
    ''' Runs the update in a transaction on its own connection. A zero row count from ExecuteSql5 is
    ''' taken to mean another user has already processed the record, and it is thrown with that
    ''' message so the catch block rolls back.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim sqlstr As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf()
        Dim transFlg As Boolean = False

        Data_Update = False

        Dim dtNow As DateTime = DateTime.Now
        ' The stamp is 19 characters of date and time followed by the milliseconds padded to
        ' 3 digits, cut to 20 characters, so only the first digit of the milliseconds stays: 123 ms
        ' keeps "1" and 1 ms keeps "0". Milliseconds always give at least one digit, so Substring(0, 20)
        ' cannot run short.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' transFlg is set just after Connect succeeds, so a failed connect skips the rollback
            ' and disconnect in the catch block.
            transFlg = True

            db.BeginTransaction()

            sqlstr = Sql_Update_Set_01()
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db.CommitTransaction()

            db.Disconnect()

            ' The stamp is copied to element 1 and saved to session only after commit; when
            ' anything before this fails, both steps are skipped.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            If transFlg = True Then
                db.RollbackTransaction()

                db.Disconnect()
            End If

            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same update without its own connection or transaction: the caller owns both, and any error,
    ''' including the zero-row case, is logged and rethrown for the caller to roll back.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim sqlstr As String = ""
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Data_Update = False

        Dim dtNow As DateTime = DateTime.Now
        ' The stamp is built and cut to 20 characters the same way as in the other overload.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            sqlstr = Sql_Update_Set_01()
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Session is updated only when the statement changed at least one row.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception

            Dim host = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host, browser, guserid, "J01画2", methodName, ex.Source, ex.Message))

            Throw ex
        End Try
    End Function
#End Region

#Region " チェック関数 "
    ''' <summary>
    ''' Clears every ERR marker and rebuilds the check results through ClsCheck for the current
    ''' prefecture, insurer, month, year and division. It then asks Exist about each error code with
    ''' 正誤 = '×' and marks the matching field.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim chk As ClsCheck
        Dim ctl As System.Web.UI.WebControls.TextBox

        Data_Check = False

        chk = New ClsCheck

        chk.Open()

        ' The checker works on the same keys as the page, so they are copied before any check
        ' runs.
        chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        chk.gdiv = gdiv

        ctl = Nothing
        Try

            'エラークリア
            J0021MK.Text = ""   '人数
            J0031MK.Text = ""
            J0036MK.Text = ""
            J0041MK.Text = ""
            J0042MK.Text = ""
            J0043MK.Text = ""
            J0051MK.Text = ""
            J0061MK.Text = ""
            J0062MK.Text = ""
            J0063MK.Text = ""
            J0064MK.Text = ""
            J0065MK.Text = ""
            J0066MK.Text = ""
            J0071MK.Text = ""
            J0072MK.Text = ""
            J0081MK.Text = ""   '22条の3　第4項
            J0091MK.Text = ""
            J0101MK.Text = ""
            J0111MK.Text = ""
            J0121MK.Text = ""   '第8の2　37条を除く
            J0138MK.Text = ""   '第30
            J0141MK.Text = ""
            J0171MK.Text = ""

            ' ctl collects the field to focus; only EJ01051 (J0021) and EJ01064 (J0101) set it,
            ' and since each sets it only while it is empty, J0021 wins when both fail.
            ctl = Nothing

            ' These four ClsCheck calls run in this fixed order, all before any Exist lookup
            ' below.
            chk.HJERR削()

            chk.HJERRW削()

            chk.J01CHK2(0)

            'エラーコード29番はエラーにしつつカウントは行わない
            chk.HJERR作(29)

            '人数
            If chk.Exist(1, "EJ01051", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
                If ctl Is Nothing Then
                    ctl = J0021
                End If
            End If

            If chk.Exist(1, "EJ01064", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0101MK.Text = "ERR"
                If ctl Is Nothing Then
                    ctl = J0101
                End If
            End If

            'J0041MK//派遣者　1.都道府県内⇒他の都道府県該非該当または他の都道府県該当
            If chk.Exist(1, "EJ01052", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' Markers from here on show ERR without moving the focus.
                J0041MK.Text = "ERR"
            End If
            'J0042MK//派遣者　2.滞在地ありで　受入先都道府県内⇒他の都道府県該非該当または他の都道府県該当
            If chk.Exist(1, "EJ01053", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0042MK.Text = "ERR"
            End If
            'J0061MK//受入先　2.都道府県内⇒他の都道府県該非該当または他の都道府県該当
            If chk.Exist(1, "EJ01054", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0061MK.Text = "ERR"
            End If
            'J0064MK//受入先　4.特定健診等を自前で実施⇒検診または検診以外　非該当
            If chk.Exist(1, "EJ01055", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0064MK.Text = "ERR"
            End If
            'J0065MK//受入先　4の1.特定健診等を委託で実施⇒検診または検診以外　非該当
            If chk.Exist(1, "EJ01056", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0065MK.Text = "ERR"
            End If
            'J0066MK//22条の3　第3項(受入先）    (複数)
            If chk.Exist(1, "EJ01083", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0066MK.Text = "ERR"
            End If
            '22条の3　第4項（派遣者）
            If chk.Exist(1, "EJ01057", "HJERR", "ERRCD", "正誤 = '×' ") Or chk.Exist(1, "EJ01073", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' Two error codes share one marker here, and either one failing shows ERR on
                ' J0081; the same pattern repeats for J0091, J0121, J0111, J0071, J0141 and J0171.
                J0081MK.Text = "ERR"
            End If
            '22条の3　第4項（受入先）
            If chk.Exist(1, "EJ01058", "HJERR", "ERRCD", "正誤 = '×' ") Or chk.Exist(1, "EJ01074", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0091MK.Text = "ERR"
            End If
            '代理請求者'年金支払者　1.入院等あり
            If chk.Exist(1, "EJ01061", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0031MK.Text = "ERR"
            End If
            '第8の2　37条を除く　1.37条を除く　受入先1.都道府県内⇒他の都道府県該非該当または他の都道府県該当
            If chk.Exist(1, "EJ01063", "HJERR", "ERRCD", "正誤 = '×' ") Or chk.Exist(1, "EJ01076", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0121MK.Text = "ERR"
            End If
            '第8の2　37条を除く　1.37条を除く　派遣者1.都道府県内⇒他の都道府県該非該当または他の都道府県該当　と　派遣者2.都道府県外⇒他の都道府県該非該当または他の都道府県該当
            If chk.Exist(1, "EJ01065", "HJERR", "ERRCD", "正誤 = '×' ") Or chk.Exist(1, "EJ01075", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0111MK.Text = "ERR"
            End If

            ' J0031MK can be set both by EJ01061 above and by EJ01066 here; the marker shows the
            ' same ERR either way.
            If chk.Exist(1, "EJ01066", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0031MK.Text = "ERR"
            End If

            If chk.Exist(1, "EJ01067", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0036MK.Text = "ERR"
            End If

            If chk.Exist(1, "EJ01068", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0043MK.Text = "ERR"
            End If

            If chk.Exist(1, "EJ01069", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0051MK.Text = "ERR"
            End If

            'J0071MK医療提供施設内に滞在している
            If chk.Exist(1, "EJ01070", "HJERR", "ERRCD", "正誤 = '×' ") Or chk.Exist(1, "EJ01071", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0071MK.Text = "ERR"
            End If

            If chk.Exist(1, "EJ01072", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0072MK.Text = "ERR"
            End If

            If chk.Exist(1, "EJ01077", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0138MK.Text = "ERR"
            End If

            If chk.Exist(1, "EJ01078", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0062MK.Text = "ERR"
            End If

            If chk.Exist(1, "EJ01079", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0063MK.Text = "ERR"
            End If

            If chk.Exist(1, "EJ01080", "HJERR", "ERRCD", "正誤 = '×' ") Or chk.Exist(1, "EJ01082", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0141MK.Text = "ERR"
            End If

            If chk.Exist(1, "EJ01084", "HJERR", "ERRCD", "正誤 = '×' ") Or chk.Exist(1, "EJ01085", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0171MK.Text = "ERR"
            End If

            ' Focus moves only when J0021 or J0101 failed; otherwise the current focus stays.
            If Not ctl Is Nothing Then
                ctl.Focus()
            End If

            '******************************************
            '20190819 チェック後、金額ジャンプに変更
            pm.gikbn1 = 2
            ' pm is written back to session with gikbn1 set to 2 before the print window opens, so
            ' any later request that reads Param sees the new value.
            Session("Param") = pm
            ' The error print window opens after every check run that completes, whether or not
            ' any marker was set.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            '******************************************

            Data_Check = True

        Catch ex As Exception
            ' A failure in any check step shows a message and returns False; Finally closes the
            ' checker in every case, success included.
            JMsgBox("Data_Check", ex.Message)
        Finally
            chk.Close()
        End Try
    End Function
#End Region

End Class
