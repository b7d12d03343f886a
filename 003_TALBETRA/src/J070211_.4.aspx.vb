' Shows and saves one record of a subsidy calculation form for the prefecture, insurer, year and
' division held in the session's parameter structure. Page_Load copies those values into page
' fields and, on first load, prepares the controls and titles, looks up the prefecture and insurer
' names, and calls Data_Set. Data_Set runs the select SQL and passes the first row to Gamen_Set to
' fill the screen. Data_Update writes a fresh time token into gupdchk and runs the update SQL. The
' overloads that take an OdbcDbIf run on the caller's open connection, log failures and rethrow
' instead of showing a message.
Option Explicit On
Imports System.Data.Odbc
Partial Public Class J070211画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, first load and postback alike, so the g-prefixed page fields are
    ''' always refreshed from the session before any handler uses them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing parameter structure means the session has lapsed. The single-argument
        ' Response.Redirect ends the response, so the copies below are not reached in that case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            Me.pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' Each value is copied from the session structure into a page field so the SQL builders
        ' and update methods can read them without going back to the session.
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
        ' Builds the key from the year part of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, and
        ' zero-padded codes. For example, year 2024, month 2024/05, prefecture 13, insurer 7 and
        ' division 1 give "2024" + "202405" + "13" + "007" + "01" = "20242024051300701".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        ' gupdchk is filled only when the session holds an update-check array. Data_Update writes
        ' into gupdchk(0) and gupdchk(1), so it depends on this load having found one.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' The one-time screen setup runs only on the first GET. Postbacks keep the control state
        ' from view state and skip the reload, so user edits are not overwritten by database
        ' values.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When the parameters mark the record as locked, the register and check buttons are
            ' hidden. The back button's unsaved-data confirmation is cleared because nothing can
            ' be saved.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False : ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' The KBN and KBNZ boxes are hidden and read-only. The J-numbered boxes set here are
            ' read-only but stay visible, so the user sees them but cannot edit them. Boxes not
            ' listed here, such as J0011, stay editable.
            NENDO.Visible = False
            KBN.ReadOnly = True : KBN.Visible = False
            KBNZ.ReadOnly = True : KBNZ.Visible = False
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
            J0063.ReadOnly = True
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
            J0123.ReadOnly = True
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

            ' Every listed box, read-only or not, gets an onfocus handler that selects its whole
            ' text. Typing into an editable box then replaces the old value instead of adding to
            ' it.
            KBN.Attributes.Add("onfocus", "this.select();")
            KBNZ.Attributes.Add("onfocus", "this.select();")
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
            J0063.Attributes.Add("onfocus", "this.select();")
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
            J0123.Attributes.Add("onfocus", "this.select();")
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

            Text001.Attributes.Add("onfocus", "this.select();")


            ' The year label is built from the Japanese era form of gﾈﾝﾄﾞ and then kept hidden.
            ' The page heading below uses GetWarekiR on the same date.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　国民健康保険組合療養給付費補助金対象給付費算出表"

            ' gskbn1 selects which sub-form this screen represents. Codes 7211 to 7219 map to
            ' sub-numbers 1 to 9, and 721A maps to sub-number 10. For example, "7214" gives form
            ' name (その１－４) and the 平成30年度 subtitle. Any other code leaves both labels empty.
            Select Case gskbn1
                Case "7211"
                    様式名.Text = "様式第７－２（その１－１）"
                    見出し２.Text = "（国保組合従来分（平成27年度以前分再掲）／70歳以上一般の８割給付分）"
                Case "7212"
                    様式名.Text = "様式第７－２（その１－２）"
                    見出し２.Text = "（国保組合従来分（平成28年度分再掲）／70歳以上一般の８割給付分）"
                Case "7213"
                    様式名.Text = "様式第７－２（その１－３）"
                    見出し２.Text = "（国保組合従来分（平成29年度分再掲）／70歳以上一般の８割給付分）"
                Case "7214"
                    様式名.Text = "様式第７－２（その１－４）"
                    見出し２.Text = "（国保組合従来分（平成30年度分再掲）／70歳以上一般の８割給付分）"
                Case "7215"
                    様式名.Text = "様式第７－２（その１－５）"
                    見出し２.Text = "（国保組合従来分（令和１年度分再掲）／70歳以上一般の８割給付分）"
                Case "7216"
                    様式名.Text = "様式第７－２（その１－６）"
                    見出し２.Text = "（国保組合従来分（令和２年度分再掲）／70歳以上一般の８割給付分）"
                Case "7217"
                    様式名.Text = "様式第７－２（その１－７）"
                    見出し２.Text = "（国保組合従来分（令和３年度分再掲）／70歳以上一般の８割給付分）"
                Case "7218"
                    様式名.Text = "様式第７－２（その１－８）"
                    見出し２.Text = "（国保組合従来分（令和４年度分再掲）／70歳以上一般の８割給付分）"
                Case "7219"
                    様式名.Text = "様式第７－２（その１－９）"
                    見出し２.Text = "（国保組合従来分（令和５年度分再掲）／70歳以上一般の８割給付分）"
                Case "721A"
                    様式名.Text = "様式第７－２（その１－１０）"
                    見出し２.Text = "（国保組合従来分（令和６年度分再掲）／70歳以上一般の８割給付分）"
                Case Else
                    様式名.Text = ""
                    見出し２.Text = ""
            End Select
            ' The codes are shown zero-padded, so prefecture 5 becomes "05" and insurer 7 becomes
            ' "007". The padded text is placed directly into the Refer conditions, such as "HCD =
            ' 007 and TCD = 05". The insurer name is matched on both codes together.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' The Boolean result is not checked. On failure, Data_Set has already shown its own
            ' message, and the page still renders with whatever the controls hold.
            Call Data_Set()

            ' Searches only two levels deep, top-level page controls and their direct children,
            ' for a visible, editable TextBox. AndAlso keeps the late-bound ReadOnly check from
            ' running on controls of other types. Exit For leaves only the inner loop, so each
            ' later top-level control with a match calls Focus again.
            For Each ctl As Object In Me.Page.Controls
                For Each ctl2 As Object In ctl.Controls
                    If ctl2.GetType().ToString() = "System.Web.UI.WebControls.TextBox" _
                        AndAlso ctl2.Visible = True AndAlso ctl2.ReadOnly = False Then
                        ctl2.Focus()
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
        ' The reader stays Nothing until the query runs, so the Catch block can tell whether there
        ' is anything to dispose.
        Dim dbReader As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim db As New OdbcDbIf()
        ' bConnect records whether Connect succeeded, so the Catch block disconnects only a
        ' connection that was actually opened.
        Dim bConnect As Boolean = False
        Data_Set = False

        'SQL
        strSQL = Sql_Select_Set()
        Try
            'DB接続・オープン
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            bConnect = True

            'SQL発行
            dbReader = db.ExecuteSql2(strSQL, -1)

            ' Only the first row is read and handed to Gamen_Set. When the query returns no rows,
            ' the screen keeps its current values and the method still returns True.
            If (dbReader.HasRows) Then
                dbReader.Read()
                Call Gamen_Set(dbReader)
            End If
            'DB切断
            db.Disconnect()

            ' The reader is disposed after Disconnect has been called. Both are done before the
            ' success flag is set, so any failure in cleanup falls into the Catch block and the
            ' method returns False.
            dbReader.Dispose()
            Data_Set = True
        Catch ex As Exception
            ' On failure, the reader and connection are released in the same order as the success
            ' path. The error goes to JMsgBox with this method's label, and no exception reaches
            ' the caller.
            If Not dbReader Is Nothing Then dbReader.Dispose()
            If (bConnect) Then db.Disconnect()
            Call JMsgBox("Data_Set", ex.Message)
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '   データセット（オーバロード：状態保存画対応）
    '-------------------------------------------------------------------------------
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' This overload uses a connection the caller has already opened. It neither connects nor
        ' disconnects, so the caller owns the connection's lifetime and any transaction on it.
        Dim dbReader As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Data_Set = False
        ' Takes the method name at run time, so the error log entry names this method without a
        ' hard-coded string.
        Dim strMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name

        'SQL
        strSQL = Sql_Select_Set()
        Try
            'SQL発行
            dbReader = db.ExecuteSql2(strSQL, -1)

            If (dbReader.HasRows) Then
                dbReader.Read()
                Call Gamen_Set(dbReader)
            End If

            dbReader.Dispose()
            Data_Set = True
        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()
            ' Records the client address, browser name with version, user id, class name, method
            ' name, and the exception source and message through cm.LogWrite. The exception is
            ' then rethrown so the caller can roll back or report.
            Dim sHostName As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBrowser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sHostName, sBrowser, guserid, "J070211画", strMethodName, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '   データアップデート
    '-------------------------------------------------------------------------------
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf()
        Dim bConnect As Boolean = False
        Data_Update = False
        ' The update token is taken from the current time before the database work starts, so
        ' Sql_Update_Set_01 can read the new gupdchk(0) when it builds the statement.
        Dim dtNow As DateTime

        dtNow = DateTime.Now
        ' The token is the 19-character time text plus Millisecond padded to 3 digits, then cut
        ' to 20 characters, so only the first millisecond digit is kept. Millisecond 456 gives 22
        ' characters cut to end in 4, and Millisecond 7 ends in 0. The text is never
        ' shorter than 20, so Substring cannot fail.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        ' The connect, update and commit steps run in one transaction. Any exception, including
        ' the zero-result case, lands in the Catch block.
        Try
            'DB接続・オープン
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            bConnect = True

            'トランザクション開始
            db.BeginTransaction()

            'SQL発行
            strSQL = Sql_Update_Set_01()
            ' A zero result from ExecuteSql5 is treated as another user having already processed
            ' the record. The thrown message tells the user to return to the menu, and the
            ' transaction is rolled back.
            If (db.ExecuteSql5(strSQL, -1) = 0) Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'トランザクション終了
            db.CommitTransaction()

            'DB切断
            db.Disconnect()

            ' gupdchk(1) receives the new token and the array is stored in the session only after
            ' a successful commit. A failed update leaves gupdchk(1) holding the previous token,
            ' even though gupdchk(0) has already been overwritten.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            ' Rollback and disconnect are attempted only when Connect succeeded. On every failure
            ' the method returns False, and the message is shown through JMsgBox instead of being
            ' thrown.
            If (bConnect) Then
                db.RollbackTransaction()
                'DB切断
                db.Disconnect()
            End If

            'エラーメッセージ出力
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '   データアップデート（オーバーロード：状態保存画対応）
    '-------------------------------------------------------------------------------
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' This overload uses the caller's connection and transaction. It does not begin, commit or
        ' roll back anything, so the caller must commit on success and roll back when this method
        ' throws.
        Dim strSQL As String = ""
        Data_Update = False
        Dim strMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim dtNow As DateTime

        dtNow = DateTime.Now
        ' Builds the same 20-character token as the connection-owning overload, before the update
        ' statement is built.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            'SQL発行
            strSQL = Sql_Update_Set_01()
            ' The same zero-result rule applies here. The exception is caught below, logged and
            ' rethrown, leaving the rollback to the caller.
            If (db.ExecuteSql5(strSQL, -1) = 0) Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The token is copied into gupdchk(1) and saved to the session only after the update
            ' succeeds, matching the other overload.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            ' Logs the failure in the same format as the Data_Set overload, then rethrows so the
            ' caller's transaction handling decides what happens next.
            Dim sHostName As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBrowser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sHostName, sBrowser, guserid, "J070211画", strMethodName, ex.Source, ex.Message))
            Throw ex
        End Try


    End Function


End Class
