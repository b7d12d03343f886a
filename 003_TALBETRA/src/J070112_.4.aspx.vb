' Shows one record on a form page and saves changes back to the database through ODBC. On the
' first request Page_Load checks the session, copies the shared Param_Struct fields into page
' fields and makes most J-numbered text boxes read-only. It then sets the headings and looks up
' the display names, calls Data_Set to fill the controls and moves focus to the first editable
' text box. Each Data_Set and Data_Update overload builds its SQL with Sql_Select_Set or
' Sql_Update_Set_01. Data_Update stamps gupdchk with the save time and stores it in
' Session("UpdChk"), which the next Page_Load reads back. The overloads without a db argument
' open, commit and close their own connection and report errors with JMsgBox; the overloads that
' take a db use the caller's connection, log the error and rethrow it.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J070112画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request. The session check and the field copies happen on postbacks too, so
    ''' button handlers see the same values, while control setup happens only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect with a URL alone ends the response, so no line below runs when
        ' Session("Param") is missing.
        If IsNothing(Session("Param")) Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The cast needs Session("Param") to hold a Param_Struct; any other type there throws
            ' InvalidCastException here.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                 ''利用者ID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu                     ''権限ﾁｪｯｸ（S=ｼｽﾃﾑ、H=本部、J=事務）
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' The key joins five fixed-width pieces of 4, 6, 2, 3 and 2 characters. For example, with
        ' a year of 2023, a month of 2024/03, the numbers 5 and 7 and gdiv 1, the key is "2023" &
        ' "202403" & "05" & "007" & "01" = "20232024030500701", which is 17 characters.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' gupdchk is replaced only when the session holds an array. Data_Update writes indexes 0
        ' and 1, so the array must have at least two elements by the time a save runs.
        If Not IsNothing(Session("UpdChk")) Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Setup runs on the first request only; on postbacks the controls keep their settings and
        ' values through view state.
        If Not IsPostBack Then
            ''戻る時に更新していないかチェック
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' This runs after the confirm script is set, so that a locked record (gLock = 1) can
            ' clear it again; with both save buttons hidden there is nothing unsaved to warn
            ' about.
            If pm.gLock = 1 Then
                '更新ボタンも非表示にする
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' NENDO is hidden here and is filled and hidden again further down, so its text is
            ' still set even though it is never shown.
            KBN.ReadOnly = True                    ' TextBoxのReadOnly属性（TextBoxの使用不能にする）
            KBN.Visible = False                    ' TextBoxのVisible属性（TextBoxの表示非表示）
            NENDO.Visible = False                  ' TextBoxのVisible属性（TextBoxの表示非表示）　年度

            ' Only these boxes become read-only. Numbers left out of this list, such as J0011,
            ' J0012 and J0015, stay editable. ASP.NET does not apply posted changes to a read-only
            ' TextBox, so script edits to these boxes do not reach the server.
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

            ''フォーカス'
            KBN.Attributes.Add("onfocus", "this.select();")
            ' Selecting the whole text on focus means typing replaces the old value instead of
            ' adding to it. This also applies to the read-only boxes above, whose text can still
            ' be selected and copied.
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

            ' The text cm.GetWareki returns for gﾈﾝﾄﾞ in yyyyMMdd form, followed by "年度".
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象給付費算出表"

            ''様式名
            Select Case gskbn1
                ' gskbn1 is compared as a string. "7112" to "7119" map to parts 2 to 9, and the
                ' tenth part is "711A" rather than "7120". Any other value leaves both labels
                ' empty.
                Case "7112"
                    様式名.Text = "様式第７－１（その１－２）"
                    見出し２.Text = "（国保組合従来分（平成28年度分再掲）／一般分）"
                Case "7113"
                    様式名.Text = "様式第７－１（その１－３）"
                    見出し２.Text = "（国保組合従来分（平成29年度分再掲）／一般分）"
                Case "7114"
                    様式名.Text = "様式第７－１（その１－４）"
                    見出し２.Text = "（国保組合従来分（平成30年度分再掲）／一般分）"
                Case "7115"
                    様式名.Text = "様式第７－１（その１－５）"
                    見出し２.Text = "（国保組合従来分（令和１年度分再掲）／一般分）"
                Case "7116"
                    様式名.Text = "様式第７－１（その１－６）"
                    見出し２.Text = "（国保組合従来分（令和２年度分再掲）／一般分）"
                Case "7117"
                    様式名.Text = "様式第７－１（その１－７）"
                    見出し２.Text = "（国保組合従来分（令和３年度分再掲）／一般分）"
                Case "7118"
                    様式名.Text = "様式第７－１（その１－８）"
                    見出し２.Text = "（国保組合従来分（令和４年度分再掲）／一般分）"
                Case "7119"
                    様式名.Text = "様式第７－１（その１－９）"
                    見出し２.Text = "（国保組合従来分（令和５年度分再掲）／一般分）"
                Case "711A"
                    様式名.Text = "様式第７－１（その１－１０）"
                    見出し２.Text = "（国保組合従来分（令和６年度分再掲）／一般分）"
                Case Else
                    様式名.Text = ""
                    見出し２.Text = ""
            End Select

            ' The "00" pattern pads to two digits, so 5 becomes "05". The lookup then uses the
            ' condition "TCD = 05", with the padded value placed unquoted in the text.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The condition uses both codes, for example "HCD = 007 and TCD = 05".
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Runs after the headings and names are set. If it fails it shows a message and
            ' returns False, and the page still renders with the labels filled.
            Data_Set()


            ' Only direct children of each top-level control are searched. Exit For leaves the
            ' inner loop only, so each top-level container can make its own Focus call.
            For Each ctl As Object In Page.Controls
                For Each myControl As Object In ctl.Controls
                    ' The check matches the exact type name, so subclasses of TextBox are skipped.
                    If Not myControl.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        Continue For
                    End If

                    ' Visible and ReadOnly are read through late binding, which works only because
                    ' Option Strict is Off; And evaluates both sides.
                    If myControl.Visible = True And myControl.ReadOnly = False Then
                        myControl.Focus()
                        Exit For
                    End If

                Next

            Next

        End If

    End Sub

    ''' <summary>
    ''' Opens its own connection and fills the controls from the first row of the Sql_Select_Set
    ''' query. If there is no row, the controls keep whatever they already held. It returns True on
    ''' success; on any error it cleans up, shows the message with JMsgBox and returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean                        '20130109
        Dim MyReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim sts As Boolean = False
        Dim chk As Boolean = False

        '')Sqlセット
        strSQL = Sql_Select_Set()                                  ''Select文取得

        '' ''DBオープン
        Try

            db.Connect("kokuho", "kokuho", "kokuho")
            ' chk is set only once Connect has succeeded, so the Catch block disconnects only a
            ' connection that is actually open.
            chk = True
            MyReader = db.ExecuteSql2(strSQL)
            ' Only the first row is read; any further rows are ignored.
            If MyReader.HasRows Then
                MyReader.Read()
                Gamen_Set(MyReader)                         ''コントロールに表示
            Else
            End If
            db.Disconnect()
            chk = False
            MyReader.Dispose()
            sts = True
        Catch ex As Exception
            ' MyReader stays Nothing if the query failed, so Dispose is called only on a reader
            ' that was created.
            If Not IsNothing(MyReader) Then MyReader.Dispose()
            If chk = True Then db.Disconnect()
            JMsgBox("Data_Set", ex.Message)

        End Try
        Return sts

    End Function

    ''' <summary>
    ''' Uses the connection the caller passes in and never opens or closes it. It either returns
    ''' True or logs the error and rethrows, so the caller decides how to clean up.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean                        '20130109
        Dim MyReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim sts As Boolean = False

        ' Gives "Data_Set" as the method name in the error log line.
        Dim ProcName As String = System.Reflection.MethodInfo.GetCurrentMethod().Name
        '')Sqlセット
        strSQL = Sql_Select_Set()                                  ''Select文取得

        Try
            MyReader = db.ExecuteSql2(strSQL)
            If MyReader.HasRows Then
                MyReader.Read()
                Gamen_Set(MyReader)                         ''コントロールに表示
            Else
            End If
            MyReader.Dispose()
            sts = True
        Catch ex As Exception
            If MyReader IsNot Nothing Then MyReader.Dispose()
            ' The log line records the client address, the browser name and version, guserid, the
            ' page name, the method name, and the exception's source and message, formatted with
            ' cm.ErrorLogMessageFormat.
            Dim uhost As String = System.Web.HttpContext.Current.Request.UserHostAddress '▽2016.02.23 ＤＢエラー時のログを出力するように修正
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version '▽2016.02.23 ＤＢエラー時のログを出力するように修正
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, uhost, browser, guserid, "J070112画", ProcName, ex.Source, ex.Message))

            Throw ex
        End Try
        ' The Catch block always rethrows, so this line is reached only with sts set to True.
        Return sts

    End Function

    ''' <summary>
    ''' Saves the screen in one transaction on its own connection. A zero result from ExecuteSql5 is
    ''' treated as another user having changed the record first, so the transaction is rolled back.
    ''' It returns True only after a commit.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim chk As Boolean = False
        Dim sts As Boolean = False

        Dim nDateTime As Date = Date.Now             ''現在時刻
        ''更新前日付のセット
        gupdchk(0) = nDateTime.ToString("yyyy/MM/dd HH:mm:ss") & nDateTime.Millisecond.ToString("000")         ''秒
        ' Keeps "yyyy/MM/dd HH:mm:ss" plus one digit. For 2024/03/05 14:07:09 with 42 ms, the text
        ' "2024/03/05 14:07:09042" becomes "2024/03/05 14:07:090". gupdchk(0) is set before
        ' Sql_Update_Set_01 builds the statement.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            ''接続
            '' ''DBオープン
            db.Connect("kokuho", "kokuho", "kokuho")
            chk = True

            ''トランザクション開始
            db.BeginTransaction()

            ''更新処理

            ''Updare文作成
            strSQL = Sql_Update_Set_01()             ''Update文取得
            ' The thrown message reaches the Catch block, which rolls back and shows it to the
            ' user.
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ''コミット
            db.CommitTransaction()

            ' gupdchk(1) is copied and saved to the session only after the commit, so a failed
            ' save leaves Session("UpdChk") unchanged. Page_Load reads it back on the next
            ' request.
            db.Disconnect()
            ''更新後
            gupdchk(1) = gupdchk(0)                                        ''再表示用データにセット
            Session("UpdChk") = gupdchk

            sts = True
        Catch ex As Exception
            ' Rollback and disconnect run only when Connect has succeeded.
            If chk = True Then                      '例外までに処理してれば、ｵｰﾌﾟﾝしていっるのかな
                db.RollbackTransaction()
                db.Disconnect()
            End If

            ' Shows the error to the user; the function then returns False.
            JMsgBox("Data_Updatet", ex.Message)

        End Try

        Return sts

    End Function

    '2018.09.14 引数追加
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Uses the caller's connection and transaction and does not commit or roll back.
        ' Session("UpdChk") is written here, before the caller commits. On any error it logs and
        ' rethrows, so the caller has to roll back.
        Dim strSQL As String = ""
        Dim sts As Boolean = False

        Dim ProcName As String = System.Reflection.MethodInfo.GetCurrentMethod().Name
        Dim nDateTime As Date = Date.Now             ''現在時刻
        ''更新前日付のセット
        gupdchk(0) = nDateTime.ToString("yyyy/MM/dd HH:mm:ss") & nDateTime.Millisecond.ToString("000")         ''秒
        ' Same 20-character cut as the other Data_Update overload: 19 characters of date and
        ' time plus the first digit of Millisecond padded to 3 digits.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            ''更新処理

            ''Updare文作成
            strSQL = Sql_Update_Set_01()             ''Update文取得
            ' The exception is logged by the Catch block below and passed on to the caller.
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ''更新後
            gupdchk(1) = gupdchk(0)                                        ''再表示用データにセット
            Session("UpdChk") = gupdchk

            sts = True
        Catch ex As Exception
            ' Writes the same log fields as Data_Set(db), with "Data_Update" as the method name.
            Dim uhost As String = System.Web.HttpContext.Current.Request.UserHostAddress '▽2016.02.23 ＤＢエラー時のログを出力するように修正
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version '▽2016.02.23 ＤＢエラー時のログを出力するように修正
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, uhost, browser, guserid, "J070112画", ProcName, ex.Source, ex.Message))

            Throw ex
        End Try

        ' Every path through the Catch block throws, so the function either returns True or raises
        ' an exception.
        Return sts

    End Function

End Class
