' Reads the session parameters into page fields, sets up a large set of J-numbered text boxes and
' fills them from one database row. Page_Load copies the Param_Struct and the UpdChk array from
' session on every request. Only on the first request does it configure the buttons, read-only
' fields, select-on-focus handlers and header labels, call Data_Set and set the initial focus.
' Data_Set and Data_Update each come in two forms. One form opens and closes its own connection
' and reports errors through JMsgBox; the other works on a caller's OdbcDbIf, logs failures and
' rethrows. Both update forms stamp gupdchk(0) with the current time and, once the update
' succeeds, copy it to gupdchk(1) and store the array in Session("UpdChk").
Partial Public Class J07016画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The session check and field copies run on postbacks too, so event handlers see current
    ''' session values, while control setup and data loading run only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' With no Param in session the user is sent to the login page in timeout mode.
        ' Response.Redirect with one argument ends the response, so the copies below are not
        ' reached in that case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            ' pm is the shared parameter structure, and each field copied below comes from it, so
            ' a stale session value affects the whole page.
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

        ' Builds the key from the year, month, two codes and gdiv. gﾈﾝﾄﾞ gives 4 digits and gﾈﾝｹﾞﾂ
        ' gives 6. With gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 7, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 45 and gdiv = 3, the tail is "07" &
        ' "045" & "03", giving 17 characters in all. The d formats pad but never cut, so a code
        ' wider than its pad lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' gupdchk is refreshed from session only when an entry exists; the update methods write
        ' elements 0 and 1 and put the array back under the same key.
        If Session("UpdChk") IsNot Nothing Then gupdchk = DirectCast(Session("UpdChk"), String())

        ' This setup runs once; on postbacks the button visibility, OnClientClick, ReadOnly flags
        ' and added attributes are kept in view state, and the box contents come back with the
        ' posted form.
        If Not IsPostBack Then

            '戻るボタン押下時のチェック
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' gLock = 1 means view only: the register and check buttons are hidden and the back
            ' button loses the confirmation set just above, so this block must stay after that
            ' assignment.
            If pm.gLock = 1 Then    '参照モード
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""            '戻るボタン押下時のチェック無し
            End If

            ' These boxes only display values; the fields not listed here, such as J0011 or J0031,
            ' stay editable and are the candidates for the initial focus chosen below.
            J0001.ReadOnly = True
            J0013.ReadOnly = True
            J0018.ReadOnly = True
            J0019.ReadOnly = True
            J0021.ReadOnly = True
            J0022.ReadOnly = True
            J0023.ReadOnly = True
            J0024.ReadOnly = True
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
            J0044.ReadOnly = True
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

            '全テキストにGotFocusスタイル設定
            J0001.Attributes.Add("onfocus", "this.select();")
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0014.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0016.Attributes.Add("onfocus", "this.select();")
            J0017.Attributes.Add("onfocus", "this.select();")
            J0018.Attributes.Add("onfocus", "this.select();")
            J0019.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0024.Attributes.Add("onfocus", "this.select();")
            J0025.Attributes.Add("onfocus", "this.select();")
            J0026.Attributes.Add("onfocus", "this.select();")
            J0027.Attributes.Add("onfocus", "this.select();")
            J0028.Attributes.Add("onfocus", "this.select();")
            J0029.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0033.Attributes.Add("onfocus", "this.select();")
            J0034.Attributes.Add("onfocus", "this.select();")
            J0035.Attributes.Add("onfocus", "this.select();")
            J0036.Attributes.Add("onfocus", "this.select();")
            J0037.Attributes.Add("onfocus", "this.select();")
            J0038.Attributes.Add("onfocus", "this.select();")
            J0039.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0043.Attributes.Add("onfocus", "this.select();")
            J0044.Attributes.Add("onfocus", "this.select();")
            J0045.Attributes.Add("onfocus", "this.select();")
            J0046.Attributes.Add("onfocus", "this.select();")
            J0047.Attributes.Add("onfocus", "this.select();")
            J0048.Attributes.Add("onfocus", "this.select();")
            J0049.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0054.Attributes.Add("onfocus", "this.select();")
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
            J0134.Attributes.Add("onfocus", "this.select();")
            J0135.Attributes.Add("onfocus", "this.select();")
            J0136.Attributes.Add("onfocus", "this.select();")
            J0137.Attributes.Add("onfocus", "this.select();")
            J0138.Attributes.Add("onfocus", "this.select();")
            J0139.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0143.Attributes.Add("onfocus", "this.select();")
            J0144.Attributes.Add("onfocus", "this.select();")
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

            ' The codes are shown zero-padded, so 7 becomes "07" and 45 becomes "045", and this
            ' padded text is what the lookup conditions below are built from.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' Each name comes from cm.Refer with a condition made by joining the padded code text,
            ' for example "HCD = 045 and TCD = 07"; the insurer lookup needs both codes.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' NENDO is filled from cm.GetWareki and then hidden, so its text is kept but not
            ' shown, while the visible heading uses cm.GetWarekiR. Both receive gﾈﾝﾄﾞ formatted as
            ' an eight-digit yyyyMMdd string.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象給付費算出表"

            ' Runs after the read-only flags are set. Its Boolean result is ignored here, because
            ' failures are already shown to the user inside it.
            Data_Set()

            ' Searches only the page's top-level controls and their direct children for a visible,
            ' editable TextBox; boxes nested deeper, such as inside a panel within the form, are
            ' not reached.
            Dim c As Object
            For Each c In Me.Page.Controls
                Dim d As Object
                For Each d In c.Controls
                    ' The type is compared by its full name, so classes derived from TextBox do
                    ' not match. AndAlso makes the late-bound Visible and ReadOnly lookups run
                    ' only on TextBoxes, which have both properties.
                    If d.GetType.ToString = "System.Web.UI.WebControls.TextBox" _
                        AndAlso (d.Visible = True _
                        And d.ReadOnly = False) Then
                        d.Focus()
                        ' Exit For leaves only the inner loop, so each top-level container can
                        ' make one Focus call and the outer loop keeps going.
                        Exit For
                    End If
                Next
            Next

        End If

    End Sub

    '----------------------------------------------------------------------
    '処理名 : データセット
    '
    '戻り値 : 正常=True,異常=False
    '
    '機能   : データのセットと初期表示を行う
    '
    '引数   : なし
    '----------------------------------------------------------------------
    Private Function Data_Set() As Boolean
        Dim OdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' This form owns its OdbcDbIf and opens and closes the connection itself. blnCon records
        ' whether Connect succeeded, so the Catch block disconnects only an open connection.
        Dim db As New OdbcDbIf
        Dim blnReturn As Boolean = False
        Dim blnCon As Boolean = False

        strSQL = Sql_Select_Set()
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            blnCon = True

            OdbcReader = db.ExecuteSql2(strSQL, -1)   '引数のSql文発行

            ' Only the first row is read and passed to Gamen_Set. With no rows the controls keep
            ' their markup values and the method still returns True.
            If OdbcReader.HasRows Then        'データがある場合
                OdbcReader.Read()

                Gamen_Set(OdbcReader)

            End If

            ' The connection is closed before the reader is disposed. blnCon is cleared at once,
            ' so an error in Dispose does not lead to a second Disconnect.
            db.Disconnect()
            blnCon = False

            OdbcReader.Dispose()

            blnReturn = True
        Catch ex As Exception
            ' On any failure the reader and connection are released and the message is shown
            ' through JMsgBox with this method's name. False is returned instead of throwing.
            If OdbcReader IsNot Nothing Then OdbcReader.Dispose()
            If blnCon = True Then db.Disconnect()
            JMsgBox("Data_Set", ex.Message)
        End Try

        Return blnReturn

    End Function

    '----------------------------------------------------------------------
    '処理名 : データセット
    '
    '戻り値 : 正常=True,異常=False
    '
    '機能   : データのセットと初期表示を行う
    '
    '引数   : OdbcDbIfのインスタンス
    '----------------------------------------------------------------------
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim OdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim blnReturn As Boolean = False
        ' This form neither connects nor disconnects; the caller owns the connection. ProcName is
        ' taken by reflection and is the name written to the log.
        Dim ProcName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()
        Try
            OdbcReader = db.ExecuteSql2(strSQL, -1)   '引数のSql文発行

            ' Same single-row handling as the other form: no rows leaves the controls untouched.
            If OdbcReader.HasRows Then        'データがある場合
                OdbcReader.Read()

                Gamen_Set(OdbcReader)

            End If

            OdbcReader.Dispose()

            blnReturn = True
        Catch ex As Exception
            If OdbcReader IsNot Nothing Then OdbcReader.Dispose()
            ' The log line joins client address, browser name and version, user id, page name,
            ' method name, exception source and message through cm.ErrorLogMessageFormat.
            Dim strIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIpAddress, strBrowser,
                                      guserid, "J07016画", ProcName, ex.Source, ex.Message))
            ' Rethrown so the caller that owns the connection decides on rollback and messages; no
            ' JMsgBox is shown here.
            Throw ex
        End Try

        Return blnReturn

    End Function

    '-----------------------------------------------------------------------
    '処理名 : データアップデート
    '
    '戻り値 : 正常=True,異常=False
    '
    '機能   : 保険者確認マスタを更新
    '
    '引数   : なし
    '-----------------------------------------------------------------------
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim blnReturn As Boolean = False
        Dim blnTrn As Boolean = False
        Dim DT As DateTime

        DT = DateTime.Now
        ' The new stamp goes into gupdchk(0) before the Try, so the in-memory array changes even
        ' when the update fails. Session is written only after the commit.
        gupdchk(0) = DT.ToString("yyyy/MM/dd HH:mm:ss") & DT.Millisecond.ToString("000")
        ' The format gives 19 characters and the millisecond count is padded to 3 digits, so
        ' cutting at 20 keeps only its first digit: 7 ms gives "...:ss0" and 457 ms gives
        ' "...:ss4". The result is always exactly 20 characters long.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            'コネクト
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' blnTrn is set as soon as Connect returns, so the Catch block rolls back and
            ' disconnects whenever a connection was opened.
            blnTrn = True

            'トランザクション開始
            db.BeginTransaction()

            strSQL = Sql_Update_Set_01()

            ' A count of 0 from ExecuteSql5 means no row matched the update. The exception raised
            ' here carries a fixed message for the user and sends control to the rollback below.
            If db.ExecuteSql5(strSQL, -1) = 0 Then  '更新データが無い場合
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'コミット
            db.CommitTransaction()

            db.Disconnect()

            ' Only after a successful commit does the stamp become the accepted value: element 1
            ' is set equal to element 0 and the array is saved back under UpdChk.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            blnReturn = True
        Catch ex As Exception
            If blnTrn = True Then
                ' After the rollback and disconnect, the message is shown through JMsgBox and
                ' False is returned. Session("UpdChk") keeps its earlier value.
                db.RollbackTransaction()
                db.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return blnReturn

    End Function

    '-----------------------------------------------------------------------
    '処理名 : データアップデート
    '
    '戻り値 : 正常=True,異常=False
    '
    '機能   : 保険者確認マスタを更新
    '
    '引数   : OdbcDbIfのインスタンス
    '-----------------------------------------------------------------------
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Dim blnReturn As Boolean = False
        ' This form runs the update on the caller's connection and transaction: it never begins,
        ' commits or rolls back, and it reports failure by logging and rethrowing rather than by
        ' returning False.
        Dim ProcName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim DT As DateTime

        DT = DateTime.Now
        gupdchk(0) = DT.ToString("yyyy/MM/dd HH:mm:ss") & DT.Millisecond.ToString("000")
        ' Same 20-character stamp as in the other update form.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            strSQL = Sql_Update_Set_01()

            If db.ExecuteSql5(strSQL, -1) = 0 Then  '更新データが無い場合
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Session("UpdChk") is written as soon as the statement succeeds, before the caller's
            ' transaction is committed.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            blnReturn = True
        Catch ex As Exception
            Dim strIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIpAddress, strBrowser,
                                                      guserid, "J07016画", ProcName, ex.Source, ex.Message))
            ' Rethrown after logging so the caller can roll back its transaction and report the
            ' error.
            Throw ex
        End Try

        Return blnReturn

    End Function

End Class
