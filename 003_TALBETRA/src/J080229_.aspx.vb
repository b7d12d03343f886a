' Fills a data-entry form from one database row selected by the period, prefecture number, insurer
' number and division held in the session's Param structure, and writes the form back through an
' update that must touch at least one row. Page_Load copies the session parameters into page
' fields on every request. When the page is not posting back, it also sets up the buttons and text
' boxes, fills the heading and the code and name labels, and calls Data_Set to load the row.
' Data_Set and Data_Update each come in two overloads: one opens and closes its own ODBC
' connection and reports failures with JMsgBox, the other works on a connection passed in by the
' caller and logs, then rethrows. The update path stamps gupdchk(0) with the current time and,
' once the update succeeds, copies it to gupdchk(1) and stores the array back in
' Session("UpdChk").
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J08022画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are refilled from the session's Param structure in every Page_Load, because a
    ''' new page instance is created for each request and instance fields do not carry over.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gdiv As Integer
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' Composite key built in Page_Load from the year, year-month, prefecture, insurer and division
    ''' values.
    ''' </summary>
    Private gchkkey As String

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        'コントロールへの割り当て
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response, so the copying below runs only
            ' when Session("Param") is present.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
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
        ' Fixed-width key made of a 4-digit year, a 6-digit year-month, then prefecture, insurer
        ' and division zero-padded to 2, 3 and 2 digits, 17 characters in all; for example
        ' prefecture 7, insurer 12 and division 3 give the tail "0701203".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' gupdchk is replaced only when the session holds an array. Both Data_Update overloads
        ' write its elements 0 and 1, so that array needs at least two slots.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If


        ' Control setup and the initial load run only when the page is not posting back, so values
        ' the user typed are not overwritten by Data_Set on later requests.
        If Not IsPostBack Then

            '戻るボタン制御
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When gLock is 1, the register and check buttons are hidden and the back button loses
            ' its confirm prompt, so nothing can be submitted from the form. Any other value keeps
            ' both buttons and the prompt.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '年度
            NENDO.Visible = False
            ' These text boxes become read-only. The remaining boxes in the onfocus list below
            ' stay editable, and the readable-only ones receive the same onfocus handler.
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

            ' Selecting the whole content on focus means typing replaces the current value instead
            ' of being inserted into it.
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
            ' NENDO's text is filled even though the control stays hidden; the visible heading
            ' builds its own year text with GetWarekiR.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & ChrW(&H3000) & "国民健康保険組合療養給付費補助金対象給付費算出表"
            ' TCD and HCD show the codes zero-padded to 2 and 3 digits, so 7 becomes "07" and 12
            ' becomes "012". These strings are spliced directly into the lookup conditions for the
            ' prefecture and insurer name labels.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'データ設定
            Call Data_Set()

            '最初にフォーカスがあたるコントロールを指定
            For Each ctl As Object In Page.Controls
                ' Only the page's top-level controls and their direct children are searched, so a
                ' text box nested deeper is never chosen. Exit For leaves just this inner loop,
                ' which means each top-level container holding a visible, editable text box makes
                ' its own Focus call.
                For Each ctlchild As Object In ctl.Controls
                    ' The type test compares the exact runtime type name, so TextBox subclasses
                    ' are skipped. AndAlso ensures the late-bound ReadOnly lookup happens only on
                    ' real TextBox objects.
                    If ctlchild.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (ctlchild.Visible = True And ctlchild.ReadOnly = False) Then
                        ctlchild.Focus()
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' データ設定処理(呼出時)
    ''' </summary>
    ''' <returns>True=正常終了 False=異常終了</returns>
    Private Function Data_Set() As Boolean

        ' Opens its own connection, reads only the first row of the result and hands the reader to
        ' Gamen_Set. With no rows, the form keeps its current values and the method still returns
        ' True. Any exception is shown through JMsgBox and the method returns False.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Data_Set = False

        'SQL文の設定
        strSQL = Sql_Select_Set()

        Try
            'DB接続
            Call db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

            'SQL実行
            dr = db.ExecuteSql2(strSQL, -1)

            'データの取得
            If dr.HasRows() Then
                'データあり
                dr.Read()
                '画面にセット
                Call Gamen_Set(dr)
            End If

            'データ設定処理(正常設定終了)
            Return True
        Catch ex As Exception
            ' The first argument is only a label passed to JMsgBox; the message text comes from
            ' the exception.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' Finally also runs after Return True, so the reader and connection are released on
            ' both the success and failure paths. dr is still Nothing here when Connect or
            ' ExecuteSql2 threw.
            If Not dr Is Nothing Then dr.Dispose()
            'DB切断
            Call db.Disconnect()
        End Try

        'データ設定処理(異常設定終了)
        Return False
    End Function

    ''' <summary>
    ''' データ設定処理(SQL & DB接続/切断していない場合)
    ''' </summary>
    ''' <returns>True=正常終了 False=異常終了</returns>
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        ' The caller owns db and its connect and disconnect; this overload releases only its own
        ' reader. Failures are logged with the client address, browser, user and method name, then
        ' rethrown to the caller instead of being shown on screen.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False
        ' GetCurrentMethod().Name returns "Data_Set" here, and that value goes into the log line.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'SQL文の設定
        strSQL = Sql_Select_Set()

        Try

            'SQL実行
            dr = db.ExecuteSql2(strSQL, -1)

            'データの取得
            If dr.HasRows() Then
                'データあり
                dr.Read()

                '画面にセット
                Call Gamen_Set(dr)
            End If

            ' The reader is disposed by hand because there is no Finally block; the Catch disposes
            ' it on the failure path.
            dr.Dispose()

            'データ設定処理(正常設定終了)
            Return True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            Dim msg As String
            Dim ipadr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim version As String = Request.Browser.Browser + Request.Browser.Version
            ' The log entry is built from cm.ErrorLogMessageFormat with seven arguments in this
            ' order: address, browser, user id, page name, method, exception source and message.
            msg = String.Format(cm.ErrorLogMessageFormat, ipadr, version, guserid, "J08022画", methodName, ex.Source, ex.Message)
            cm.LogWrite(msg)

            Throw ex

        End Try

        'データ設定処理(異常設定終了)
        Return False
    End Function

    ''' <summary>
    ''' データ更新処理(更新時)
    ''' </summary>
    ''' <returns>True=正常終了 False=異常終了</returns>
    Private Function Data_Update() As Boolean
        ' Runs one UPDATE from Sql_Update_Set_01 inside its own connection and transaction. If no
        ' row is affected, it rolls back and shows a message telling the user another user has
        ' already processed the data. It returns True only after commit and disconnect succeed.
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Data_Update = False
        Dim IsConnected As Boolean = False

        Dim dtNowTime As DateTime = DateTime.Now
        ' gupdchk(0) receives the new timestamp before Sql_Update_Set_01 is called.
        gupdchk(0) = dtNowTime.ToString("yyyy/MM/dd HH:mm:ss") & dtNowTime.Millisecond.ToString("000")
        ' Keeps 20 characters: the 19 of "yyyy/MM/dd HH:mm:ss" plus the first digit of
        ' Millisecond padded to 3 digits, so 457 ms adds "4" and 45 ms adds "0".
        ' The string is always at least 20 characters long, so Substring cannot throw here.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'DB接続
            Call db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            ' IsConnected gates the Catch block: if Connect throws, neither rollback nor
            ' disconnect is attempted.
            IsConnected = True

            'トランザクション開始
            db.BeginTransaction()

            '更新処理

            strSQL = Sql_Update_Set_01()
            ' Zero affected rows is treated as the row having been handled by another user. The
            ' thrown exception moves control to the Catch, which rolls back the transaction.
            If db.ExecuteSql5(strSQL, -1) = 0 Then '更新対象レコードが無い場合
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'コミット
            db.CommitTransaction()

            'DB切断
            db.Disconnect()

            'データ更新処理(正常設定終了)

            gupdchk(1) = gupdchk(0)
            ' gupdchk(1) is copied only after the commit, so on any failure above it keeps the
            ' previous stamp, while gupdchk(0) already holds the new one.
            Session("UpdChk") = gupdchk

            Return True
        Catch ex As Exception
            ' The rollback runs before the disconnect, so the open transaction is undone on the
            ' same connection.
            If IsConnected Then
                db.RollbackTransaction()

                'DB切断
                db.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

        'データ更新処理(異常設定終了)
        Return False
    End Function

    ''' <summary>
    ''' データ更新処理(SQL & DB接続/切断していない場合)
    ''' </summary>
    ''' <returns>True=正常終了 False=異常終了</returns>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        ' Runs the same UPDATE on a connection supplied by the caller. This overload never begins,
        ' commits or rolls back a transaction; that belongs to whoever owns db.
        Dim strSQL As String = ""
        Data_Update = False
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim dtNowTime As DateTime = DateTime.Now
        gupdchk(0) = dtNowTime.ToString("yyyy/MM/dd HH:mm:ss") & dtNowTime.Millisecond.ToString("000")
        ' The same 20-character truncation as in the other overload.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            '更新処理

            strSQL = Sql_Update_Set_01()
            ' As in the other overload, zero affected rows raises the other-user message. Here the
            ' exception is logged and rethrown to the caller instead of being shown.
            If db.ExecuteSql5(strSQL, -1) = 0 Then '更新対象レコードが無い場合
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            gupdchk(1) = gupdchk(0)
            ' Session("UpdChk") is updated as soon as the row count is nonzero, before control
            ' returns to the caller.
            Session("UpdChk") = gupdchk

            'データ更新処理(正常設定終了)
            Return True
        Catch ex As Exception
            Dim msg As String
            Dim ipadr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim version As String = Request.Browser.Browser + Request.Browser.Version
            ' The log line uses the same format and argument order as Data_Set(db), with
            ' methodName reading "Data_Update".
            msg = String.Format(cm.ErrorLogMessageFormat, ipadr, version, guserid, "J08022画", methodName, ex.Source, ex.Message)
            cm.LogWrite(msg)

            Throw ex

        End Try

        'データ更新処理(異常設定終了)
        Return False
    End Function
End Class
