' Code-behind for a single-record entry screen whose heading names it as a calculation table of
' benefits covered by the national health insurance association medical-care subsidy. Page_Load
' copies the session's Param_Struct into page-level globals, and those globals scope every query.
' On the first request it sets the field modes, fills the heading, prefecture and insurer labels,
' loads one row through Data_Set and gives focus to the first editable box. Data_Update stamps a
' timestamp token into gupdchk and, once the row is written, stores the array back in
' Session("UpdChk"). Both methods come in two overloads: one opens its own connection, shows any
' error with JMsgBox and returns False; the other uses the caller's OdbcDbIf, logs the error and
' rethrows it.
Imports System.Data.Odbc
Imports System.Reflection

Partial Public Class J08021画
    Inherits System.Web.UI.Page

#Region "グローバル変数"

#End Region

#Region "コントロール"
#End Region

    ''' <summary>
    ''' 画面ロード
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing Param means the session has expired. Response.Redirect with one argument ends
        ' the response, so the CType below never runs on a Nothing session value.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        'ｸﾞﾛｰﾊﾞﾙ変数にセット
        guserid = pm.guserid                                            'ユーザID
        ' These globals are refreshed from the session on every request, including postbacks, so
        ' the SQL builders always see the current session's scope.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                              '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                                  '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                              '処理年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                                '処理年
        gdiv = pm.gdiv                                                   'データ区分
        gmenu = pm.gmenu                                                'メニューNo
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Concatenates the year, year-month, prefecture, insurer and division into one key. For
        ' example, a year in 2024, a month of March 2024, prefecture 13, insurer 5 and division 1
        ' give "2024"+"202403"+"13"+"005"+"01" = "20242024031300501" (17 characters). d2 and d3
        ' set only minimum widths, so a wider number lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' gupdchk keeps its earlier contents unless the session holds an UpdChk array. Data_Update
        ' later writes elements 0 and 1, so the array it works on must have at least two.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Field setup, labels and the data load run only on the first GET. Postbacks keep the
        ' controls' state and do not reload the row.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            'ロックモードなら登録とﾁｪｯｸボタン消す
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            '画面の初期化
            NENDO.Visible = False                                               '年度
            ' These boxes are made read-only, while the other J boxes given onfocus below (J0011,
            ' J0012, J0015 and so on) stay editable. ASP.NET does not take client edits to a
            ' ReadOnly TextBox back into Text on postback.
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


            ' Every box, read-only or not, selects its whole content on focus, so typing replaces
            ' the value.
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

            '年度
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' NENDO gets its text but stays hidden. The visible year appears in the heading built
            ' on the next line.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & "　国民健康保険組合療養給付費補助金対象給付費算出表"
            '都道府県
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The WHERE text is built by concatenating the zero-padded code. The last argument to
            ' Refer is passed as an empty string.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            '保険者
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name is looked up by both insurer and prefecture code, so the same HCD
            ' under another prefecture gives a different name.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' The row must be loaded before the focus loop, because the loop checks each box's
            ' Visible and ReadOnly state.
            Call Data_Set()
            ' Searches only two levels down: the page's direct children and their children. The
            ' type name must equal TextBox exactly, so subclasses are skipped. Exit For leaves
            ' only the inner loop, so each top-level container with a match calls Focus again, and
            ' the last call wins.
            For Each ctl As Object In Me.Page.Controls          'フォーカスｾｯﾄ
                For Each ctl2 As Object In ctl.Controls
                    If ctl2.GetType().ToString = "System.Web.UI.WebControls.TextBox" AndAlso (ctl2.Visible = True And ctl2.ReadOnly = False) Then
                        ctl2.Focus()
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub

#Region "データセット_Click"
    ''' <summary>
    ''' Opens its own connection and fills the screen from the first row of the Sql_Select_Set
    ''' query. It returns True when the query ran, even if no row came back and the screen is left
    ''' as it was. On any exception it shows JMsgBox and returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim reader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim cn As New OdbcDbIf 'CLASS_DBCONTROLの作成
        ' Stays False unless every step in the Try succeeds.
        Data_Set = False

        strSQL = Sql_Select_Set()

        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1) ' Connect
            'SQL実行
            reader = cn.ExecuteSql2(strSQL, -1)
            ' Only the first row is used. Any further rows are ignored.
            If reader.HasRows Then
                reader.Read()
                Gamen_Set(reader)
            End If
            Data_Set = True
        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' Finally always disposes the reader and calls Disconnect, even when Connect itself
            ' threw.
            If Not reader Is Nothing Then reader.Dispose()
            cn.Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Overload for a caller that already holds an open OdbcDbIf. It neither connects nor
    ''' disconnects. Instead of showing a message it logs the error and rethrows it, so the caller
    ''' decides about its transaction.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        Dim reader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False
        ' Captures the method name for the error log line.
        Dim thisMethod As String = MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()

        Try
            reader = db.ExecuteSql2(strSQL, -1)
            If reader.HasRows Then
                reader.Read()
                Gamen_Set(reader)
            End If
            ' Only this reader is disposed here. The connection belongs to the caller.
            reader.Dispose()
            Data_Set = True
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Dispose()
            Dim userHost = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserInfo = Request.Browser.Browser & Request.Browser.Version
            ' Logs the client host, browser name and version, user id, screen name, method, and
            ' the exception's source and message through cm.ErrorLogMessageFormat.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHost, browserInfo, guserid, "J08021画", thisMethod, ex.Source, ex.Message))
            ' Throw ex rethrows the same exception object, so the caller's catch still sees the
            ' original message.
            Throw ex
        End Try
    End Function
#End Region


#Region "登録"
    ''' <summary>
    ''' Writes the screen through Sql_Update_Set_01 in its own transaction. It returns True only
    ''' when the transaction commits and the new token is saved to the session. Any failure shows
    ''' JMsgBox and returns False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim cnTrn As New OdbcDbIf 'CLASS_DBCONTROLの作成
        ' Rollback and Disconnect are attempted only once Connect has returned. If Connect throws,
        ' there is nothing to undo.
        Dim CnStart As Boolean = False         'コネクションスタート
        Data_Update = False
        'データ更新チェック

        Dim buff As DateTime = DateTime.Now
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters, and the milliseconds are appended padded
        ' to 3 digits. The cut to 20 therefore keeps only their first digit: 7 ms gives "0", 45
        ' ms gives "0" and 450 ms gives "4". The string is never shorter than 20, so Substring cannot
        ' fail. "/" and ":" follow the current culture's separators.
        gupdchk(0) = buff.ToString("yyyy/MM/dd HH:mm:ss") & buff.Millisecond.ToString("000")
        ' gupdchk(0) is overwritten before the Try, so after a failed update it holds the new
        ' timestamp while gupdchk(1) keeps the old one.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            cnTrn.Connect("kokuho", "kokuho", "kokuho", -1) ' Connect
            CnStart = True 'コネクト完了
            cnTrn.BeginTransaction() '処理開始

            'SQL実行

            strSQL = Sql_Update_Set_01()
            ' When the update touches zero rows, the code raises the message "another user has
            ' processed this; return to the menu". That exception goes through the same rollback
            ' path as any other error.
            If cnTrn.ExecuteSql5(strSQL, -1) = 0 Then
                '更新件数ゼロ
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '確定
            cnTrn.CommitTransaction()
            '切断
            cnTrn.Disconnect()

            'データ更新チェック
            gupdchk(1) = gupdchk(0)
            ' gupdchk(1) is copied and the array is saved to the session only after the commit, so
            ' a rolled-back update leaves Session("UpdChk") as it was.
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            ' If BeginTransaction fails after a successful Connect, a rollback is still attempted
            ' here.
            If CnStart = True Then
                '取消
                cnTrn.RollbackTransaction()
                '切断
                cnTrn.Disconnect()
            End If
            ' The error is reported under the label "Data_Updatet", which is the text shown to the
            ' user or logged by JMsgBox.
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Overload that runs the same update on the caller's connection, inside whatever transaction
    ''' the caller has open. It does not commit, roll back or disconnect. Errors are logged and
    ''' rethrown.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Data_Update = False
        Dim thisMethod As String = MethodBase.GetCurrentMethod().Name

        'データ更新チェック
        Dim buff As DateTime = DateTime.Now
        ' Builds the same 20-character timestamp token as the overload above, again before the
        ' Try.
        gupdchk(0) = buff.ToString("yyyy/MM/dd HH:mm:ss") & buff.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'SQL実行
            strSQL = Sql_Update_Set_01()
            ' A zero row count is treated the same way as in the self-connecting overload and goes
            ' to the logging catch.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                '更新件数ゼロ
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'データ更新チェック
            gupdchk(1) = gupdchk(0)
            ' The session token is updated here before the caller has committed. If the caller
            ' later rolls back, Session("UpdChk") still holds the new value.
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            Dim userHost = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserInfo = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHost, browserInfo, guserid, "J08021画", thisMethod, ex.Source, ex.Message))
            ' Rethrowing passes control to the caller, which owns rollback and disconnect on this
            ' shared connection.
            Throw ex
        End Try
    End Function

#End Region
End Class
