' Drives a screen that shows and saves one stored row of figures for a table headed as the fiscal
' year's medical-care benefit cost calculation. The row is picked by the prefecture, insurer,
' year-month, fiscal year and division held in the session parameter object. Page_Load copies
' those values into page fields on every request. On the first request only, it sets up the inputs
' and header, then calls Data_Set, which reads the row and hands it to Gamen_Set. Data_Set and
' Data_Update each have two overloads: one opens and closes its own connection and shows errors
' through JMsgBox, the other uses the caller's connection and logs, then rethrows. A successful
' update saves a new timestamp pair in Session("UpdChk").
Option Strict Off
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Threading
Imports System.Web

Partial Public Class J07046画
    Inherits System.Web.UI.Page

    'ログインユーザーID
    '登録元のセッション情報

    'クラス

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' With no "Param" in the session, the user goes to the login page in timeout mode;
        ' Response.Redirect with no second argument ends the request there, so the copies below
        ' never read a missing object.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")     '変数に取得

        End If

        ' These copies run on postbacks too, so later handlers on the same request see the current
        ' session values in the page fields.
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

        ' キー編集
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '更新チェック用Session取得
        If Session("UpdChk") IsNot Nothing Then
            ' When "UpdChk" is absent, gupdchk keeps the value it already had; Data_Update writes
            ' both elements and stores the array back after a successful save.
            gupdchk = Session("UpdChk")
        End If

        ' All setup in this block runs only on the first render; ReadOnly settings and added
        ' attributes are kept in view state, so postbacks keep them without redoing the work.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A gLock of 1 means display only: the register and check buttons are hidden and Back
            ' loses its "not saved" confirm prompt, since there is nothing to lose.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' ASP.NET does not load posted values into a ReadOnly TextBox, so whatever Gamen_Set
            ' or the client puts in these boxes is not read back from the browser on postback.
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

            ' Selecting the whole text on focus lets a typed value replace the old one, including
            ' on the read-only boxes above, where it only eases copying.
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

            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")
            ' The codes are zero-padded for display and for the lookups below; for example,
            ' prefecture 5 gives "05" and insurer 7 gives "007".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The code goes into the condition text unquoted, giving for example "TCD = 05", so
            ' the lookup compares it as a number; the insurer lookup needs both codes because an
            ' insurer code is matched only together with a prefecture.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' NENDO gets a fiscal-year label but is hidden at once, so it is never shown on
            ' screen.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象給付費算出表"

            'データセット
            Call Data_Set()

            ' Focus goes to a visible, editable TextBox found two levels down, among the children
            ' of each top-level control. Exit For ends only the inner loop, so each container with
            ' a match calls Focus in turn, and the last call made is the one that takes effect.
            ' The type test compares the exact type name, so classes derived from TextBox are
            ' skipped. With Option Strict Off these members are late-bound, and AndAlso keeps
            ' Visible and ReadOnly from being read on controls that are not TextBoxes.
            For Each myControl As Object In Page.Controls
                For Each targetTextBox As Object In myControl.Controls
                    If targetTextBox.GetType.ToString = "System.Web.UI.WebControls.TextBox" AndAlso targetTextBox.Visible = True AndAlso targetTextBox.ReadOnly = False Then
                        targetTextBox.Focus()
                        Exit For
                    End If
                Next
            Next

        End If
    End Sub

    'データセット
    Private Function Data_Set() As Boolean
        ' This overload opens its own connection, so it suits a plain screen refresh outside any
        ' transaction.
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim rtn As Boolean = False

        'SQL
        strSQL = Sql_Select_Set()

        Try
            ' If Connect throws, the Finally block still calls Disconnect on this object.
            db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            dbReader = db.ExecuteSql2(strSQL, -1)

            ' Only the first row is used; with no rows the screen fields are left as they were and
            ' the method still returns True.
            If dbReader.HasRows Then
                dbReader.Read()
                '画面項目をセット
                Gamen_Set(dbReader)
            End If

            rtn = True
        Catch ex As Exception
            ' Errors are shown to the user and swallowed, so the caller only sees False.
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not dbReader Is Nothing Then dbReader.Dispose()
            db.Disconnect()
        End Try

        Return rtn
    End Function

    'データセット
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' This overload runs on a connection the caller has opened and still owns, so it never
        ' connects or disconnects and can share a caller's transaction.
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim rtn As Boolean = False
        Dim THIS_METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'SQL
        strSQL = Sql_Select_Set()

        Try
            ' The reader is disposed on both the success and the error path, leaving the shared
            ' connection free for the next command.
            dbReader = db.ExecuteSql2(strSQL, -1)

            If dbReader.HasRows Then
                dbReader.Read()
                '画面項目をセット
                Gamen_Set(dbReader)
            End If

            dbReader.Dispose()

            rtn = True
        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()
            ' The log line records client address, browser and version, user ID, page and method
            ' name, and the exception's source and message; rethrowing lets the caller decide
            ' whether to roll back.
            Dim ipAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim browser As String = (Request.Browser.Browser & Request.Browser.Version)
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAddress, browser, guserid, "J07046画", THIS_METHOD_NAME, ex.Source, ex.Message))
            Throw ex
        End Try

        Return rtn
    End Function

    'データ更新
    Private Function Data_Update() As Boolean
        ' This overload owns the whole unit of work: connect, begin, update, commit, disconnect.
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim con As Boolean = False
        Dim rtn As Boolean = False

        ' The stamp is the 19-character date and time plus the millisecond count padded to 3 digits. For
        ' example, 09:15:30 with 250 ms gives "2024/04/01 09:15:30250". The "/" and ":" follow the
        ' current culture's separators.
        Dim updtime As Date = DateTime.Now
        gupdchk(0) = updtime.ToString("yyyy/MM/dd HH:mm:ss") & updtime.Millisecond.ToString("000")
        ' Keeping 20 characters leaves only the tenths digit of the millisecond count. With "/" and
        ' ":" the text is always at least 20 long, so this cannot run short. For example, 250 ms
        ' becomes "…09:15:302", 7 ms ends in "0" and 700 ms in "7".
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            ' con is set only once Connect has succeeded, so the Catch block rolls back and
            ' disconnects only a connection that exists.
            con = True

            db.BeginTransaction()

            ' The new stamp is put in gupdchk(0) before the update SQL is built, so it is in place
            ' for Sql_Update_Set_01 to read.
            strSQL = Sql_Update_Set_01()
            ' A zero result is taken to mean another user changed the row first; the thrown
            ' message asks the user to go back to the menu, and the rollback below undoes the
            ' transaction.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db.CommitTransaction()
            db.Disconnect()

            ' Both elements are set equal and saved to the session only after the commit, so a
            ' failed save leaves the stored session pair as it was, although gupdchk(0) in memory
            ' already holds the new stamp.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            rtn = True
        Catch ex As Exception
            If con Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' The failure is shown to the user and the method returns False instead of throwing.
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return rtn
    End Function

    'データ更新
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' The caller must already have connected and begun any transaction; this overload neither
        ' commits nor rolls back.
        Dim strSQL As String = ""
        Dim rtn As Boolean = False
        Dim THIS_METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim updtime As Date = DateTime.Now
        ' The stamp is built and cut to 20 characters the same way as in the other overload.
        gupdchk(0) = updtime.ToString("yyyy/MM/dd HH:mm:ss") & updtime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            strSQL = Sql_Update_Set_01()
            ' As in the other overload, a zero result is treated as a conflicting change by
            ' another user, but here the exception goes up to the caller, which must roll back.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The session is updated right after the statement runs, before the caller commits, so
            ' a later rollback by the caller leaves the session holding the new stamp.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            rtn = True
        Catch ex As Exception
            ' Errors are logged in the same format as in Data_Set and then rethrown unchanged to
            ' the caller.
            Dim ipAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim browser As String = (Request.Browser.Browser & Request.Browser.Version)
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAddress, browser, guserid, "J07046画", THIS_METHOD_NAME, ex.Source, ex.Message))
            Throw ex
        End Try

        Return rtn
    End Function

End Class
