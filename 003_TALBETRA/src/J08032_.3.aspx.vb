' Shows one record for the year, prefecture and insurer carried in the session's Param structure,
' and writes it back on an ASP.NET page. Page_Load copies the session values into page-level
' fields. On the first request it also sets up the text boxes and heading, then calls Data_Set,
' which reads the row through Sql_Select_Set and pushes it onto the controls with Gamen_Set.
' Data_Set and Data_Update each come in a pair: the parameterless form opens and closes its own
' ODBC connection and reports errors with JMsgBox, while the form taking an OdbcDbIf uses the
' caller's connection and transaction, logs failures and rethrows. A successful update records a
' fresh timestamp in gupdchk and in session "UpdChk".
Option Explicit On

Imports System.Web.Hosting
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Reflection

Partial Public Class J08032画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, so the copy of session values into page fields below is refreshed for
    ''' postbacks as well. Control setup and loading happen only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Response.Redirect with only a URL ends the response, so an expired session never reaches
        ' the cast or the field copies below.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' A single Param_Struct holds the whole selection context; every g-prefixed field
            ' below comes from it.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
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

        ' Builds a composite key from fixed-width parts: the year as 4 digits, the year-month as
        ' 6, the prefecture as at least 2, the insurer as at least 3 and gdiv as at least 2. For a
        ' year in 2021, April 2021, prefecture 13, insurer 5 and gdiv 1 it gives
        ' "2021"+"202104"+"13"+"005"+"01" = "20212021041300501". A part wider than its pad, such
        ' as insurer 1000, lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") +
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") +
                  gdiv.ToString("d2")

        ' gupdchk is replaced from session only when a value exists; otherwise it keeps whatever
        ' the page field already holds. Data_Update writes into indices 0 and 1.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Everything below runs once. ReadOnly, attributes and texts persist through view state
        ' across postbacks, so repeating this would also reload the data over the user's edits.
        If IsPostBack = False Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            '帳票制御からの起動か？
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""

            End If

            ' Hidden both before and after its text is filled, so the era-year label never
            ' renders.
            NENDO.Visible = False

            ' These boxes cannot be edited in the browser, and the server ignores their posted
            ' values. The focus search at the end skips them.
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

            ' Selecting the whole content on focus lets typing replace a value instead of
            ' appending to it. This applies to both the editable and the read-only boxes.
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

            ' The year date is passed to GetWareki as an 8-digit yyyyMMdd string and shown as an
            ' era year with the suffix for fiscal year.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　国民健康保険組合療養給付費補助金対象給付費算出表"

            ' The format "00" pads to two digits, so prefecture 5 becomes "05". The padded text
            ' goes unquoted into the Refer condition, giving "TCD = 05".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")

            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name is looked up by both codes, for example "HCD = 005 and TCD = 13",
            ' because an insurer code alone is not used as the key here.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")

            ' The Boolean result is not checked; a load failure has already been shown through
            ' JMsgBox inside Data_Set.
            Call Data_Set()

            ' Late-bound Object variables let the loop read Visible and ReadOnly without casting.
            ' Those members are touched only after the type name matches TextBox.
            Dim myctl As Object
            Dim frmctl As Object
            ' Only the page's direct children and their children are scanned, so text boxes nested
            ' deeper are never found. Exit For leaves only the inner loop, so the scan moves to
            ' the next top-level control and can call Focus again.
            For Each myctl In Page.Controls
                For Each frmctl In myctl.Controls
                    If frmctl.GetType().ToString() _
                        = "System.Web.UI.WebControls.TextBox" Then
                        If frmctl.Visible = True And frmctl.ReadOnly = False Then
                            frmctl.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If


    End Sub

    ''' <summary>
    ''' Opens its own connection for one read and loads at most the first row.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim ds As OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim db As New OdbcDbIf

        ' The result stays False unless the query runs without an exception. An empty result still
        ' counts as success and leaves the controls at their defaults.
        Data_Set = False


        sSql = Sql_Select_Set()


        Try
            db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)


            ds = db.ExecuteSql2(sSql, -1)
            ' Only the first row is read; any further rows are ignored.
            If ds.HasRows = True Then
                ds.Read()
                Call Gamen_Set(ds)
            End If

            Data_Set = True

        Catch ex As Exception
            ' Errors are shown to the user instead of being rethrown, so Page_Load continues and
            ' the page renders without data.
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The Finally block disconnects even when Connect itself failed and no reader was
            ' created.
            If Not ds Is Nothing Then ds.Dispose()
            db.Disconnect()
        End Try

    End Function


    ''' <summary>
    ''' The overload for callers that already hold a connection, and possibly a transaction. It
    ''' neither connects nor disconnects, and failures propagate so the caller can roll back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim ds As OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim tbName As String

        Data_Set = False

        ' Resolves to "Data_Set" and is used only as the location field of the error log line.
        tbName = MethodBase.GetCurrentMethod().Name

        sSql = Sql_Select_Set()


        Try

            ds = db.ExecuteSql2(sSql, -1)
            If ds.HasRows = True Then
                ds.Read()
                Call Gamen_Set(ds)
            End If
            ' On success the reader is disposed here, because the Catch block disposes it only on
            ' the failure path.
            ds.Dispose()

            Data_Set = True
            Exit Function
        Catch ex As Exception
            If ds IsNot Nothing Then ds.Dispose()
            Dim ipAdress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAdress, browser, guserid, "J08032画", tbName, ex.Source, ex.Message))
            ' Rethrown after logging, so the caller decides how to recover; the result is never
            ' False on failure.
            Throw ex
        End Try

    End Function


    ''' <summary>
    ''' Commits one update in its own transaction. A zero row count is treated as the record having
    ''' been changed by another user.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim sSql As String = ""
        Dim db As New OdbcDbIf
        Dim bBegin As Boolean = False

        Data_Update = False

        '日付取得
        Dim tToday As DateTime = DateTime.Now
        ' The new stamp is built before the Try and is written into gupdchk(0) even if the update
        ' later fails.
        gupdchk(0) = tToday.ToString("yyyy/MM/dd HH:mm:ss") & tToday.Millisecond.ToString("000")
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the millisecond padded to 3 digits,
        ' then cut to 20 characters, so only the leading digit of the millisecond survives. At
        ' 10:20:30.457 on 15 March 2021 this gives "2021/03/15 10:20:304", a millisecond of 7
        ' gives "0" and one of 700 gives "7". The "/" in the format is the current culture's date
        ' separator. With a one-character separator the string always has at least 20 characters,
        ' so Substring does not run short.
        gupdchk(0) = gupdchk(0).Substring(0, 20)


        Try
            '更新処理
            db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            ' Set before BeginTransaction, so the Catch block rolls back and disconnects whenever
            ' the connection was opened. If Connect throws, no rollback or disconnect is
            ' attempted.
            bBegin = True
            db.BeginTransaction()

            sSql = Sql_Update_Set_01()
            ' ExecuteSql5's result is compared with zero as an affected-row count. Zero rows
            ' raises the "another user has processed this, return to the menu" message and
            ' triggers the rollback.
            If db.ExecuteSql5(sSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db.CommitTransaction()
            db.Disconnect()

            ' Only after commit does the new stamp become gupdchk(1) and get stored back in
            ' session, so a failed update leaves gupdchk(1) unchanged.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            If bBegin = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' Failures are reported through JMsgBox and the result stays False; nothing is
            ' rethrown.
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' A variant that runs inside the caller's connection and transaction: it does not commit, roll
    ''' back or disconnect.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim sSql As String = ""
        Dim tbName As String

        Data_Update = False

        ' Resolves to "Data_Update" and is used only in the error log line.
        tbName = MethodBase.GetCurrentMethod().Name

        '日付取得
        Dim tToday As DateTime = DateTime.Now
        ' Produces the same 20-character stamp as the parameterless Data_Update.
        gupdchk(0) = tToday.ToString("yyyy/MM/dd HH:mm:ss") & tToday.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            sSql = Sql_Update_Set_01()
            ' The zero-row check is the same as in the parameterless Data_Update, but the
            ' exception goes to the caller, who owns the rollback.
            If db.ExecuteSql5(sSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The session is updated before the caller commits, so a later rollback by the caller
            ' leaves this stamp in session.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True
            Exit Function
        Catch ex As Exception
            Dim ipAdress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAdress, browser, guserid, "J08032画", tbName, ex.Source, ex.Message))
            ' The error is logged with client address, browser and user id, then rethrown for the
            ' caller's transaction handling.
            Throw ex
        End Try

    End Function


End Class
