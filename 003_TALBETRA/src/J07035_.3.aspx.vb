' Loads a record into an ASP.NET form and writes edits back through ODBC. Page_Load takes the
' shared parameter structure from session and copies it into page fields on every request, then
' builds a check key. On the first request only, it sets up the form and calls Data_Set, which
' runs the text from Sql_Select_Set and passes the first row to Gamen_Set. Data_Set and
' Data_Update each have two overloads: one opens and closes its own connection and reports errors
' with JMsgBox, and the other uses a connection the caller supplies, logs the error and rethrows
' it. Both Data_Update overloads store the gupdchk array in session only after the update changes
' a row.
Imports System.Data.Odbc

Partial Public Class J07035画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request. The session check and the field copies also run on postbacks, but
    ''' control setup and Data_Set run only on the first request, so postbacks do not reload the
    ''' values the user has typed.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Seesionデータチェック
        If Session("Param") Is Nothing Then  'Sessionが空ならログインページへ
            ' Response.Redirect with only a URL ends the response, so the copies below do not run
            ' when the session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' pm is read again from session on each request. The format strings used below require the
        ' two numbers to be integers and the year and month to be dates.
        guserid = pm.guserid                'ログインID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ      '導入団体名
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ        '導入団体名
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                  '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                    '年度
        gdiv = pm.gdiv                      '有効区分
        gmenu = pm.gmenu                    'メニュー
        ' These class values are copied as they are. The key built just after this block joins the
        ' year as yyyy, the month as yyyyMM, the prefecture number padded to 2 digits, the insurer
        ' number padded to 3 and the division padded to 2. For example, year 2021, month 2022-03,
        ' prefecture 5, insurer 12 and division 1 give 20212022030501201. Mixing & and + gives the
        ' same text here because every operand is already a string.
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        'キーのCheck
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        'Sessionから更新チェック情報を取得
        If Not Session("UpdChk") Is Nothing Then
            ' gupdchk is only replaced when session holds it. Both Data_Update overloads write
            ' indexes 0 and 1, so the array must already have at least two slots before an update.
            gupdchk = CType(Session("UpdChk"), String())
        End If
        ' On the first request the back button asks for confirmation, and returning false from
        ' confirm cancels its postback. When pm.gLock is 1, 登録ボタン and ﾁｪｯｸボタン are hidden and the
        ' confirmation is removed, so the page can only be viewed and left.
        If Not IsPostBack Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"     '戻るボタン押下時に表示するメッセージ
            'ロック処理
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' The user cannot type in these boxes. They still get the select-on-focus handler
            ' below, and the focus loop at the end skips them.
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

            ' Selecting all the text on focus lets a typed value replace the old one instead of
            ' being added to it.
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

            ' The codes are shown zero-padded, for example prefecture 5 as 05 and insurer 12 as
            ' 012. The two conditions below are built from this padded text, giving "TCD = 05" and
            ' "HCD = 012 and TCD = 05".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            ' NENDO is filled but hidden, so the user sees the year only through the heading.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　療養給付費負担金対象給付費算出表"

            ' The True/False result is ignored. Data_Set already shows any failure to the user.
            Data_Set()
            '最初のテキストボックスにフォーカスを設定
            For Each ctl In Page.Controls
                ' Only the direct children of each top-level control are checked. Exit For leaves
                ' just this inner loop, so the outer loop goes on and a later top-level control
                ' can call Focus again.
                For Each c In ctl.Controls
                    ' The exact type name is compared, so a control derived from TextBox does not
                    ' match. c is untyped, so ReadOnly is read through late binding.
                    If c.GetType.ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If c.Visible = True And c.ReadOnly = False Then
                            c.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens its own connection, runs the query text and passes the reader, placed on its first
    ''' row, to Gamen_Set. It returns True when the query ran, even if no row came back. Any
    ''' exception is shown with JMsgBox and gives False. The Finally block disposes the reader and
    ''' disconnects on both paths.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim MyOdbcAdapter As Odbc.OdbcDataReader = Nothing
        Dim strQuery As String = ""
        Dim MyDB As New OdbcDbIf
        Dim r As Boolean = False

        'SQL文の編集
        strQuery = Sql_Select_Set()

        Try
            'データベース接続文字列
            MyDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            'データベースをオープンする
            MyOdbcAdapter = MyDB.ExecuteSql2(strQuery, -1)
            ' Only the first row is read, and any further rows are ignored. With no rows, the
            ' controls keep the values set in Page_Load.
            If MyOdbcAdapter.HasRows Then
                MyOdbcAdapter.Read()

                '画面表示
                Gamen_Set(MyOdbcAdapter)
            End If

            r = True

        Catch ex As Exception
            ' The error is shown rather than thrown, so Page_Load goes on to set focus.
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not MyOdbcAdapter Is Nothing Then MyOdbcAdapter.Dispose()
            'データベースをクローズする
            MyDB.Disconnect()
        End Try

        Return r

    End Function

    ''' <summary>
    ''' Does the same read as the overload above, but on a connection the caller opened, so it
    ''' neither connects nor disconnects. It either returns True or throws. On failure it disposes
    ''' the reader, writes a log line and rethrows, leaving cleanup of the connection to the caller.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim MyOdbcAdapter As Odbc.OdbcDataReader = Nothing
        Dim strQuery As String = ""
        Dim r As Boolean = False
        ' Holds the name of this method, Data_Set, for the log line.
        Dim clsName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        'SQL文の編集
        strQuery = Sql_Select_Set()

        Try

            MyOdbcAdapter = db.ExecuteSql2(strQuery, -1)

            If MyOdbcAdapter.HasRows Then
                MyOdbcAdapter.Read()

                '画面表示
                Gamen_Set(MyOdbcAdapter)
            End If
            'データリーダーを破棄する
            MyOdbcAdapter.Dispose()
            r = True

        Catch ex As Exception
            ' The reader is disposed here too, because an exception skips the Dispose after
            ' Gamen_Set.
            If MyOdbcAdapter IsNot Nothing Then MyOdbcAdapter.Dispose()
            ' The log line gets the client address, the browser name with its version, the login
            ' ID, the page name, the method name and the exception source and message, in that
            ' order.
            Dim UserHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, Browser, guserid, "J07035画", clsName, ex.Source, ex.Message))
            ' Rethrowing lets the caller undo its own work. This overload writes the error to the
            ' log but does not show it to the user.
            Throw ex
        End Try

        Return r

    End Function

    '******************************************************************************
    '処 理 名：更新処理(登録ボタン押下時の処理)
    '関 数 名：Data_Update
    '機能　　：入力された給付費算定情報のレコードを更新する
    '引数　　：
    '戻り値　：True=正常、False=エラー
    '******************************************************************************
    Private Function Data_Update() As Boolean

        Dim strquery As String = ""
        Dim MyDB As New OdbcDbIf
        Dim bTran As Boolean = False
        Dim dt As DateTime
        Dim r As Boolean = False

        ' The format gives 19 characters, and the millisecond follows, padded to 3 digits. Substring(0, 20)
        ' keeps only the first of those digits. For example, 789 ms keeps "7", 5 ms keeps "0" and
        ' 500 ms keeps "5". The length is always at least 20, so Substring cannot throw.
        dt = DateTime.Now
        ' gupdchk(0) gets the new stamp before the update runs, so it keeps that stamp even when
        ' the update fails. Only the copy into gupdchk(1) marks a successful save.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' Connect is inside the Try, so a failed connection is reported through JMsgBox. In that
        ' case bTran stays False, and no rollback or disconnect is tried.
        Try

            'データベース接続文字列
            MyDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' bTran is set before BeginTransaction, so even a failure in BeginTransaction itself
            ' leads to a rollback call and a disconnect in the Catch block.
            bTran = True
            'トランザクション開始
            MyDB.BeginTransaction()

            '対象年月の給付費算定レコードの更新
            strquery = Sql_Update_Set_01()   'SQL文の編集
            ' A result of zero counts as no matching row. The throw sends control to the Catch
            ' block, which rolls back, so gupdchk(1) and session keep their earlier values.
            If MyDB.ExecuteSql5(strquery, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。") 'キー項目が一致するレコードが存在しない場合エラー
            End If

            'トランザクションをコミットする
            MyDB.CommitTransaction()

            'データベースクローズ
            MyDB.Disconnect()

            '更新チェック情報を設定
            gupdchk(1) = gupdchk(0)
            'Sessionに退避
            Session("UpdChk") = gupdchk

            '更新成功
            r = True

        Catch ex As Exception

            ' The connection is closed on this path and on the success path, but only when Connect
            ' itself succeeded.
            If bTran = True Then
                'rollback
                MyDB.RollbackTransaction()
                'データベースクローズ
                MyDB.Disconnect()
            End If

            ' The caller learns of the failure only through the False return value. The user sees
            ' the message.
            JMsgBox("Data_Updatet", ex.Message)

        End Try

        Return r

    End Function

    '******************************************************************************
    '処 理 名：更新処理(登録ボタン押下時の処理)
    '関 数 名：Data_Update
    '機能　　：入力されたレコードを更新する(同一トランザクション)
    '引数　　：
    '戻り値　：True=正常、False=エラー
    '******************************************************************************
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim strquery As String = ""
        Dim r As Boolean = False
        ' Holds Data_Update for the log line.
        Dim clsName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim dt As DateTime

        ' The stamp is built the same way as in the other overload: 19 characters plus the first
        ' digit of the millisecond padded to 3 digits.
        dt = DateTime.Now
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        ' Runs inside the caller's transaction, so nothing is committed or rolled back here. The
        ' caller must commit after True and roll back when this method throws.
        Try
            '対象年月の給付費算定レコードの更新
            strquery = Sql_Update_Set_01()   'SQL文の編集
            ' Zero changed rows raises an exception, which the Catch block logs and rethrows to
            ' the caller.
            If db.ExecuteSql5(strquery, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。") 'キー項目が一致するレコードが存在しない場合エラー
            End If

            '更新チェック情報を設定
            gupdchk(1) = gupdchk(0)
            'Sessionに退避
            Session("UpdChk") = gupdchk

            '更新成功
            r = True

        Catch ex As Exception
            ' The log line has the same layout as in Data_Set(db).
            Dim UserHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, Browser, guserid, "J07035画", clsName, ex.Source, ex.Message))
            Throw ex
        End Try

        ' True means the row was changed inside the caller's transaction, and session already
        ' holds the new gupdchk. A later rollback by the caller does not change session.
        Return r

    End Function

End Class
