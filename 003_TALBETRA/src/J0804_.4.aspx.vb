' Code-behind for an ASP.NET entry page that loads one database row into a grid of J-numbered text
' boxes and writes edits back over ODBC. Page_Load requires the session parameter structure and
' copies its values into page fields. It builds a check key and restores the two-slot stamp array
' from Session("UpdChk"). On first load only, it sets up buttons and boxes, fills the heading and
' name labels, calls Data_Set and focuses an editable box. Data_Set and Data_Update each come in
' two forms: one opens its own connection and shows errors through JMsgBox, the other uses a
' caller's OdbcDbIf, logs the error and rethrows it.
Imports System.ComponentModel
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Data.Odbc


Partial Public Class J0804画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, but only the session restore and the key rebuild happen on postbacks;
    ''' all control setup is inside the first-load branch.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' *** ログインIDセッション有無チェック
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so without the session
            ' structure nothing below runs and pm is never read.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The cast throws if Session("Param") holds anything other than a
            ' ClsCommon.Param_Struct.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Copies the session values into page fields so the rest of the page reads them without
        ' going back to pm.
        guserid = pm.guserid                    'login userid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ         '登録者都道府県コード
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ           '登録者保険者コード
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                     '対象月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                      '対象年度
        gdiv = pm.gdiv                           '入力区分（表頭、個人））
        gmenu = pm.gmenu                        'メニュー表記
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3


        ' The format strings show the types: the fiscal year is a date formatted as a 4-digit
        ' year, the target month is a date formatted as year plus month, and the other three are
        ' zero-padded numbers. That gives 4+6+2+3+2 = 17 characters while the codes fit their
        ' widths. For prefecture 7, insurer 12 and division 3, the tail reads "07" "012" "03".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        ' When the session has no stamp array, gupdchk is left as it was. Data_Update then indexes
        ' it outside its Try.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Postbacks skip this block, so button state, read-only flags and focus attributes must
        ' survive through view state rather than being set again.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A lock value of 1 makes the page view-only: the save and check buttons disappear,
            ' and the leave confirmation is cleared because there is nothing to lose.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            NENDO.Visible = False

            ' ASP.NET does not load posted values into a ReadOnly TextBox, so these boxes keep
            ' whatever the server last put in them. Client-side edits to them are ignored.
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

            ' Selecting the whole content on focus lets a typed value replace the old one. The
            ' read-only boxes get the handler too.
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

            ' Passes the fiscal year as an eight-digit yyyyMMdd string. The label is filled but
            ' kept hidden.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象給付費算出表"
            '都道府県コード=>都道府県名取得
            '都道府県名は、都道府県マスタから取得
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The condition is built from the padded code text, so for prefecture 7 it reads "TCD
            ' = 07". The insurer lookup below uses both codes because an insurer code alone is
            ' matched within a prefecture.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            '保険者コード=>保険者名取得
            '保険者名は、保険者マスタから取得
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            '保険者の名称は、保険者マスタから取得
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Fills the boxes before the focus search, so focus goes to a box that already shows
            ' loaded data.
            Data_Set()

            ' Searches only the page's top-level controls and their direct children. Exit For
            ' leaves just the inner loop, so a later top-level container with a match calls Focus
            ' again, and that later call sets the focused control.
            For Each ctl As Object In Me.Page.Controls

                For Each ctlcontrol As Object In ctl.Controls
                    ' The type is compared by its full name string, so subclasses of TextBox never
                    ' match. AndAlso keeps ReadOnly from being read on controls that are not
                    ' TextBoxes.
                    If ctlcontrol.GetType().ToString() = "System.Web.UI.WebControls.TextBox" _
                        AndAlso (ctlcontrol.Visible = True _
                        And ctlcontrol.ReadOnly = False) Then
                        ctlcontrol.Focus()
                        Exit For
                    End If
                Next
            Next

        End If

    End Sub


    '
    '   *******************************************************
    '       データ設定
    '   *******************************************************
    '
    Private Function Data_Set() As Boolean
        ' Opens its own connection and closes it in Finally. It is meant for standalone loading,
        ' not for use inside another transaction.
        Dim myReader As OdbcDataReader = Nothing
        Dim SqlWhere As String = ""
        Dim objDb As New OdbcDbIf
        Dim blnRtn As Boolean = False

        SqlWhere = Sql_Select_Set()
        Try
            objDb.Connect("kokuho", "kokuho", "kokuho", -1)

            myReader = objDb.ExecuteSql2(SqlWhere, -1)

            ' Only the first row is read; any further rows are ignored. With no rows, the boxes
            ' keep their defaults and the method still returns True.
            If myReader.HasRows = True Then
                myReader.Read()

                Gamen_Set(myReader)

            End If

            ' Reached only when the query and Gamen_Set both succeed. On an exception, the message
            ' is shown through JMsgBox and False is returned instead of rethrowing.
            blnRtn = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' Runs on both paths. The reader is released before Disconnect, which is attempted
            ' even when Connect itself failed.
            If Not myReader Is Nothing Then myReader.Dispose()
            objDb.Disconnect()
        End Try


        Return blnRtn
    End Function

    '
    '   *******************************************************
    '       データ設定
    '   *******************************************************
    '
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Works on a connection the caller opened and still owns. It never disconnects, and it
        ' passes failures up so the caller can decide about its transaction.
        Dim myReader As OdbcDataReader = Nothing
        Dim SqlWhere As String = ""
        Dim blnRtn As Boolean = False
        Dim sMethodName As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        ' ***** 画面制御情報取得 *****
        SqlWhere = Sql_Select_Set()

        Try

            ' ***** SQL実行 *****
            myReader = db.ExecuteSql2(SqlWhere, -1)

            ' ***** データセット *****
            If myReader.HasRows = True Then
                myReader.Read()

                Gamen_Set(myReader)

            End If
            ' The reader is disposed here on success and in the Catch on failure, leaving the
            ' shared connection free for the caller's next command.
            myReader.Dispose()

            blnRtn = True
        Catch ex As Exception
            If myReader IsNot Nothing Then myReader.Dispose()

            'ログ出力
            Dim strClientIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
            ' Client address, browser name plus version, user id, page name, method name and
            ' exception source and message are combined with cm.ErrorLogMessageFormat into one log
            ' line before the exception is rethrown.
            Dim strIBrowser As String = Request.Browser().Browser & Request.Browser().Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strClientIp, strIBrowser, guserid, "J0804画", sMethodName, ex.Source, ex.Message))

            '例外をスロー
            Throw ex
        End Try

        Return blnRtn
    End Function

    '
    '   *******************************************************
    '       データ更新処理
    '   *******************************************************
    '
    Private Function Data_Update() As Boolean
        ' Owns the whole save: its own connection and transaction, a concurrency check on the
        ' affected-row count, and user-facing error display.
        Dim SqlWhere As String = ""
        Dim objDb As New OdbcDbIf
        Dim blnRtn As Boolean = False
        Dim dtmNow As Date = Date.Now

        ' Stamp for this save, cut to 20 characters: "yyyy/MM/dd HH:mm:ss" gives 19 with
        ' one-character separators, and Millisecond is appended padded to 3 digits. This
        ' runs before the Try, so Session("UpdChk") must already hold an array of at least two
        ' strings, or the error leaves this method uncaught.
        gupdchk(0) = dtmNow.ToString("yyyy/MM/dd HH:mm:ss") & dtmNow.Millisecond.ToString("000")
        ' Only the first digit of the padded milliseconds survives the cut: 7 ms and 45 ms both end in
        ' "0", and 700 ms ends in "7", so two saves within the same tenth of a second can carry the same
        ' stamp.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            objDb.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Here blnRtn only records that a connection is open, so the Catch knows whether there
            ' is anything to roll back. It is not the result.
            blnRtn = True

            objDb.BeginTransaction()

            ' *** 更新処理実行 ***
            SqlWhere = Sql_Update_Set_01()

            ' Zero affected rows is reported to the user as another user having processed the data
            ' first. The transaction is then rolled back in the Catch.
            If objDb.ExecuteSql5(SqlWhere, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The session stamp changes only after the commit succeeds, so a failed save leaves
            ' gupdchk(1) and Session("UpdChk") as they were, although gupdchk(0) already holds the
            ' new stamp.
            objDb.CommitTransaction()
            objDb.Disconnect()
            ' Slot 1 takes the stamp that was just saved. The array is written back to the session
            ' so later requests start from it.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            ' Assigning to the function name sets the return value. The Catch never sets it, so
            ' any failure returns False.
            Data_Update = True

        Catch ex As Exception

            If blnRtn = True Then
                objDb.RollbackTransaction()
                objDb.Disconnect()
            End If

            JMsgBox("Data_Updatet", ex.Message)

        End Try

    End Function

    '
    '   *******************************************************
    '       データ更新処理
    '   *******************************************************
    '
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Same update as the parameterless form, but without its own connection or transaction;
        ' committing or rolling back is left to the caller.
        Dim SqlWhere As String = ""
        Dim blnRtn As Boolean = False
        Dim sMethodName As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim dtmNow As Date = Date.Now

        ' Builds the same 20-character stamp as the parameterless form: a 19-character date-time
        ' plus the first digit of the padded milliseconds.
        gupdchk(0) = dtmNow.ToString("yyyy/MM/dd HH:mm:ss") & dtmNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            ' *** 更新処理実行 ***
            SqlWhere = Sql_Update_Set_01()

            ' As in the standalone form, zero affected rows becomes an exception. Here it is
            ' logged and rethrown to the caller, not shown in a message box.
            If db.ExecuteSql5(SqlWhere, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The session gets the new stamp as soon as this statement succeeds, before the caller
            ' commits.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            blnRtn = True
        Catch ex As Exception

            'ログ出力
            Dim strClientIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strIBrowser As String = Request.Browser().Browser & Request.Browser().Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strClientIp, strIBrowser, guserid, "J0804画", sMethodName, ex.Source, ex.Message))

            '例外をスロー
            Throw ex
        End Try

        Return blnRtn

    End Function


End Class
