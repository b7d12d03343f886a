' Code-behind for a form page that shows one row of figures read over ODBC and can write changes
' back. Page_Load returns to the login page when the session holds no "Param" object. Otherwise it
' copies that object's values into page fields, builds a key string and restores the two-slot
' "UpdChk" array. On the first request only, it sets up the text boxes, fills the code and heading
' labels, calls Data_Set to load the row through Gamen_Set, and focuses an editable box. Each of
' Data_Set and Data_Update has two forms: one opens and closes its own connection and reports
' errors with JMsgBox, the other works on a caller's connection, logs errors and rethrows them.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.Odbc

Imports System.Web.UI.WebControls

Partial Public Class J07045画
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim buf As String

        ' Without "Param" the user is sent back to login with mode=timeout. Response.Redirect with
        ' one argument ends the response, so the copying below never runs on a null session
        ' object.
        If Session("Param") Is Nothing Then
            buf = "../KLKYO/login.aspx?mode=timeout"
            Response.Redirect(buf)
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                       '//利用者ID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu             '//遷移元メニュー
        gikbn1 = pm.gikbn1           '//一覧移行可否区分
        gikbn2 = pm.gikbn2           ',-1 ,*1
        gikbn3 = pm.gikbn3           ',-1 *1

        gskbn1 = pm.gskbn1           '//一覧移行可否区分
        gskbn2 = pm.gskbn2           ',-1 ,*1
        gskbn3 = pm.gskbn3           ',-1 *1

        ' The key joins the year of gﾈﾝﾄﾞ (4 characters), the year and month of gﾈﾝｹﾞﾂ (6), and
        ' zero-padded prefecture (2), insurer (3) and division (2) numbers, 17 characters in all.
        ' For example, prefecture 5, insurer 7 and division 1 end the key with "0500701".
        gchkkey _
                = gﾈﾝﾄﾞ.ToString("yyyy") _
                & gﾈﾝｹﾞﾂ.ToString("yyyyMM") _
                & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") _
                & gdiv.ToString("d2")      '//キー情報
        ' If "UpdChk" is absent, gupdchk is not assigned here. Data_Update writes to gupdchk(0)
        ' and gupdchk(1), so it needs an array of at least two slots.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        If Not Me.IsPostBack Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' With gLock = 1 the page is view-only: the register and check buttons are hidden. The
            ' back button's confirm prompt is also cleared, because nothing can be left unsaved.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False    'ロックボタン 0:非表示 1:表示
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '画面コントロールの編集、非編集状態の初期化

            J0001.ReadOnly = True
            ' An ASP.NET TextBox with ReadOnly = True does not take its posted value back on
            ' postback. The text in these boxes is therefore only what the server last set.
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

            ' On focus the browser selects the whole box, so typing replaces the old value. The
            ' read-only boxes get this too, which makes their text easy to copy.
            J0001.Attributes.Add("onfocus", "this.select();")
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

            ' The code and name boxes get the same select-on-focus behaviour as the J boxes.
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")

            ' The codes are zero-padded the same way as in gchkkey, so 5 shows as "05" and 7 shows
            ' as "007". The filter strings on the next two lines are built from this padded text.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' TNM and HNM are filled from cm.Refer with a filter made by joining TCD (and HCD)
            ' text without quotes. The last argument is an empty string.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' NENDO gets the fiscal-year text but stays hidden. The visible heading below uses
            ' GetWarekiR on the same date.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象給付費算出表"
            ' The parameterless Data_Set opens its own connection. Its Boolean result is ignored
            ' here, because any failure has already been shown through JMsgBox.
            Call Data_Set()

            ' Only two levels are searched: the page's direct children and their children. Type is
            ' matched by the exact name "System.Web.UI.WebControls.TextBox", so classes derived
            ' from TextBox are skipped. The members are reached through late binding on Object.
            For Each c As Object In Page.Controls
                For Each b As Object In c.Controls
                    If b.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' A box gets focus only if it is visible and editable, which passes over
                        ' every box made read-only above.
                        If b.Visible = True And b.ReadOnly = False Then
                            b.Focus()
                            Exit For
                        End If
                    End If
                Next

            Next

        End If

    End Sub

    ''' <summary>
    ''' Runs Sql_Select_Set's query on a new connection and passes only the first row, if there is
    ''' one, to Gamen_Set. It returns True even when there are no rows, so an empty result leaves
    ''' the screen boxes as they were. On an exception it shows the message under "Data_Set" and
    ''' returns False. The Finally block always disposes the reader and disconnects, whether or not
    ''' the read succeeded.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim da As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db As New OdbcDbIf
        Dim ret As Boolean = False

        sql = Sql_Select_Set()

        Try

            ' The connection is opened inside the Try, so a connect failure is also reported
            ' through JMsgBox and still reaches the Finally.
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            da = db.ExecuteSql2(sql, -1)
            If da.HasRows = True Then
                da.Read()
                Call Gamen_Set(da)

            End If

            ret = True
        Catch ex As Exception

            Call JMsgBox("Data_Set", ex.Message)

        Finally
            If Not da Is Nothing Then da.Dispose()
            db.Disconnect()
        End Try

        Return ret

    End Function


    ''' <summary>
    ''' Uses a connection that the caller has already opened and still owns, so this method never
    ''' disconnects it. Errors are not shown to the user. They are written to the log with IP
    ''' address, browser, user ID, page and method name, then thrown again so the caller can roll
    ''' back or report.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim da As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim ret As Boolean = False
        ' The current method's name ("Data_Set") is taken by reflection for the log line.
        Dim stm As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        sql = Sql_Select_Set()

        Try
            da = db.ExecuteSql2(sql, -1)
            If da.HasRows = True Then
                da.Read()
                Call Gamen_Set(da)
            End If

            ' The reader is disposed on the success path here, and in the Catch on failure,
            ' because this form has no Finally.
            da.Dispose()
            ret = True
        Catch ex As Exception
            If da IsNot Nothing Then da.Dispose()

            Dim ipadr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim brow As String = Request.Browser.Browser & Request.Browser.Version
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipadr, brow, guserid, "J07045画", stm, ex.Source, ex.Message))
            Throw (ex)

        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Stamps gupdchk(0) with the current time and runs Sql_Update_Set_01 inside a transaction on
    ''' its own connection. A result of zero rows counts as a conflict: the transaction is rolled
    ''' back and the Japanese message tells the user to return to the menu. On commit the stamp is
    ''' copied into gupdchk(1) and the array is stored back in the session. It returns True only on
    ''' commit.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim sql As String = ""
        Dim db As New OdbcDbIf()
        Dim inTran As Boolean = False
        Dim ret As Boolean = False

        Dim dtnow As DateTime

        dtnow = DateTime.Now

        ' The stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text followed by the millisecond
        ' padded to 3 digits. For 12:30:05.345 this gives "…12:30:05345". Millisecond always
        ' adds at least one digit, so the Substring(0, 20) on the next line never runs short.
        gupdchk(0) = dtnow.ToString("yyyy/MM/dd HH:mm:ss") & dtnow.Millisecond.ToString("000")
        ' Only the first 20 characters are kept, so the stamp ends in the hundreds digit of the
        ' millisecond. For 12:30:05.345 the result ends in "12:30:053".
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' inTran becomes True right after Connect succeeds, so a failure in Connect skips
            ' rollback and disconnect. Any failure from BeginTransaction onward rolls back and
            ' disconnects.
            inTran = True
            db.BeginTransaction()

            sql = Sql_Update_Set_01()
            ' The stamp must be set before Sql_Update_Set_01 builds its statement, because it is
            ' taken from gupdchk(0) above.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db.CommitTransaction()
            db.Disconnect()

            ' gupdchk(1) takes the new stamp only after the commit. On failure, only the in-memory
            ' gupdchk(0) has changed, and the session is not written on that path.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = CType(gupdchk, String())    ' 更新チェック

            ret = True

        Catch ex As Exception
            If inTran Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' The error label is passed exactly as "Data_Updatet", so log and message searches
            ' must use that spelling.
            Call JMsgBox("Data_Updatet", ex.Message)

        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Runs the same update on the caller's open connection and transaction. It does not begin,
    ''' commit or roll back a transaction. The caller has to do that after this returns or throws.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean


        Dim sql As String = ""
        Dim ret As Boolean = False
        Dim stm As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim dtnow As DateTime
        dtnow = DateTime.Now
        ' The stamp here is built and cut to 20 characters just as in the other Data_Update, so
        ' both forms produce the same "UpdChk" value.
        gupdchk(0) = dtnow.ToString("yyyy/MM/dd HH:mm:ss") & dtnow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            sql = Sql_Update_Set_01()
            ' A zero result raises the same conflict message. Because the Catch rethrows it, the
            ' caller's rollback also covers this case.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Here the session is updated before the caller commits. If the caller later rolls
            ' back, the session still holds the new stamp.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = CType(gupdchk, String())    ' 更新チェック

            ret = True

        Catch ex As Exception
            Dim ipadr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim brow As String = Request.Browser.Browser & Request.Browser.Version
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipadr, brow, guserid, "J07045画", stm, ex.Source, ex.Message))
            ' The log entry names "J07045画" and this method. The exception is then thrown again,
            ' and it is the only way a failure reaches the caller, since the False return value is
            ' never used on that path.
            Throw (ex)

        End Try

        Return ret

    End Function

End Class
