' Shows and saves one data row for the prefecture, insurer, fiscal year, month and division chosen
' earlier, which are read from the session structure "Param" on every request. On first load it
' locks the computed text boxes, fills the prefecture and insurer codes and names, builds the
' heading, loads the row through Data_Set and Gamen_Set, and focuses the first editable box.
' Data_Update stamps gupdchk(0) with the current time, runs Sql_Update_Set_01 and treats a result
' of zero as another user having already processed the row. The overloads taking an OdbcDbIf use
' the caller's connection and rethrow after logging, while the others open their own connection
' and report errors with JMsgBox.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07023画
    Inherits System.Web.UI.Page

    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date       '処理年月
    Private gﾈﾝﾄﾞ As Date         '処理年度
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' Key made of fiscal year, processing month, prefecture, insurer and division, rebuilt in
    ''' Page_Load on every request.
    ''' </summary>
    Private gchkkey As String

    ''' <summary>
    ''' Copy of the session "Param" entry, taken in Page_Load before any other field is set.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing "Param" means the session has expired or was never started, so the user is
        ' sent back to login with mode=timeout.
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so the assignments below
            ' never run with an empty pm.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = Session("Param")

        End If

        ' A new page instance is created for every request, so these fields are refilled from pm
        ' on postbacks too, not only on the first load.
        guserid = pm.guserid                               'ユーザーＩＤの取得
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                      '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                           '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv                                          '作成分
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' Worked example: fiscal year 2023, month 2023/05, prefecture 1, insurer 23 and division 1
        ' give "2023" & "202305" & "01" & "023" & "01" = "20232023050102301". Values wider than
        ' their format keep all their digits, so the key is 17 characters only while each number
        ' fits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' The update-check array from the session is only replaced when one is stored, so the
        ' Data_Update methods can write into gupdchk(0) and gupdchk(1).
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If


        ' Everything set in this block is set after view state tracking begins (read-only flags,
        ' attributes, OnClientClick, texts), so it stays in force on postbacks without being set
        ' again.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When pm.gLock is 1 the page is view only: the register and check buttons are hidden,
            ' and the back button loses its confirm prompt because nothing can be left unsaved.
            If pm.gLock = 1 Then  'データの変更前チェック
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '編集出来ないテキストボックスを使用不可にする
            J0001.ReadOnly = True
            ' Read-only boxes can still take focus and be copied, but the focus search at the end
            ' of Page_Load passes over them.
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

            'TextBoxに文字列選択を自動で行う
            J0001.Attributes.Add("onfocus", "this.select();")
            ' Selecting the whole content on focus lets a typed value replace the old one instead
            ' of being appended to it.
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

            '開始時処理'
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' Codes are zero padded to the widths used in gchkkey, for example prefecture 1
            ' becomes "01" and insurer 5 becomes "005".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The padded text is put straight into the condition, so "01" reaches the SQL as TCD =
            ' 01; the insurer name is looked up by both codes because the condition uses HCD
            ' together with TCD.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' NENDO is given its text but hidden, while the heading below shows the fiscal year
            ' through GetWarekiR.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" '被保険者表題 = 年月をセット
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象給付費算出表"
            ' The return value is not checked; on failure Data_Set has already shown the message
            ' and the text boxes keep whatever they had.
            Data_Set()
            ' Searches one level down, inside each top-level control of the page, for a TextBox
            ' that is both visible and not read-only, and gives it the focus.
            For Each row As Object In Page.Controls
                For Each ctl As Object In row.Controls
                    ' The exact type name is compared, so a control derived from TextBox is not
                    ' matched; Exit For leaves only the inner loop, so every top-level container
                    ' is still searched.
                    If ctl.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctl.Visible = True And ctl.ReadOnly = False Then
                            ctl.Focus()
                            Exit For
                        End If
                    End If
                Next

            Next

        End If

    End Sub

    ''' <summary>
    ''' Returns True once the query has run, even when it finds no row; in that case Gamen_Set is
    ''' not called and the screen keeps the values set so far.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dataReader As Odbc.OdbcDataReader = Nothing   'データリーダー
        Dim strSQL As String = ""                         'SQL分
        Dim db As New OdbcDbIf
        Dim F_Connect As Boolean = False
        Data_Set = False
        strSQL = Sql_Select_Set()

        Try
            ' F_Connect becomes True only after Connect returns, so the catch block disconnects
            ' only a connection that was opened.
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            F_Connect = True
            dataReader = db.ExecuteSql2(strSQL, -1)

            ' Only the first row is read and passed to Gamen_Set; any further rows are ignored.
            If dataReader.HasRows Then
                dataReader.Read()
                Call Gamen_Set(dataReader)
            End If
            ' The connection is closed before the reader is disposed; both happen only on success,
            ' with the catch block doing the same cleanup on failure.
            db.Disconnect()
            F_Connect = False
            dataReader.Dispose()
            Data_Set = True
        Catch ex As Exception
            If Not dataReader Is Nothing Then dataReader.Dispose()
            If F_Connect = True Then db.Disconnect()
            ' The method name and message are shown through JMsgBox and the function returns False
            ' instead of throwing.
            Call JMsgBox("Data_Set", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Same read as the other Data_Set but on the caller's connection, which it neither opens nor
    ''' closes; errors are logged and rethrown so the caller can decide on cleanup.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim dataReader As Odbc.OdbcDataReader = Nothing   'データリーダー
        Dim strSQL As String = ""                         'SQL分
        Data_Set = False
        ' The method's own name is taken at run time for the error log line.
        Dim Sub_Name = System.Reflection.MethodBase.GetCurrentMethod().Name
        strSQL = Sql_Select_Set()

        Try
            dataReader = db.ExecuteSql2(strSQL, -1)

            If dataReader.HasRows Then
                dataReader.Read()
                Call Gamen_Set(dataReader)
            End If
            dataReader.Dispose()
            Data_Set = True
        Catch ex As Exception
            If dataReader IsNot Nothing Then dataReader.Dispose()
            ' The log line records client address, browser name and version, user id, page name
            ' and method name, followed by the exception source and message.
            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim ua As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, ua, guserid, "J07023画", Sub_Name, ex.Source, ex.Message))
            ' Rethrowing means this overload never returns False from a failure; the caller sees
            ' the exception.
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Updates the row inside its own transaction and returns True only after the commit; any
    ''' failure is rolled back, shown with JMsgBox and gives False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""                         'SQL分
        Dim db As New OdbcDbIf
        Dim F_Connect As Boolean = False
        Data_Update = False

        'SQL文の編集
        Dim dtNow As DateTime = DateTime.Now
        ' The stamp is written into gupdchk(0) before the SQL is built, so it is already in place
        ' when Sql_Update_Set_01 runs.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")     'ミリ秒をセット
        ' "yyyy/MM/dd HH:mm:ss" is always 19 characters and the millisecond is appended with
        ' zero padding to 3 digits, so cutting to 20 keeps the first digit of the padded number.
        ' Example: 12:34:56.789 gives "2024/05/01 12:34:56789" and keeps "2024/05/01 12:34:567",
        ' while 12:34:56.045 gives "2024/05/01 12:34:56045" and keeps "2024/05/01 12:34:560". The
        ' string is never shorter than 20 characters, so Substring cannot throw here.
        gupdchk(0) = gupdchk(0).Substring(0, 20)                                   '先頭から20文字を取得
        Try
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            F_Connect = True

            ' The update runs in a transaction so that the zero-result check below can roll it
            ' back.
            db.BeginTransaction()

            'UPDATE 該当レコードの更新
            strSQL = Sql_Update_Set_01()
            ' A result of zero is treated as the row having been changed or taken by another user,
            ' which sends control to the catch block and a rollback.
            If db.ExecuteSql5(strSQL, -1) = 0 Then

                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'トランザクションのコミット
            db.CommitTransaction()

            db.Disconnect()

            ' gupdchk(1) takes the new stamp only after the commit, and the array is stored back
            ' in the session so later requests read it in Page_Load.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            '更新が失敗した場合
            If F_Connect = True Then
                ' Rollback and disconnect are done whenever a connection was opened, whether the
                ' failure came from the update, the zero check or the commit.
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' The label passed to JMsgBox is written as "Data_Updatet" and is shown as it stands.
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Same update as the other Data_Update but on the caller's connection, with no transaction,
    ''' commit or rollback here; transaction handling belongs to the caller.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim strSQL As String = ""                         'SQL分

        Data_Update = False
        Dim Sub_Name = System.Reflection.MethodBase.GetCurrentMethod().Name
        'SQL文の編集
        Dim dtNow As DateTime = DateTime.Now
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")     'ミリ秒をセット
        ' Same 20-character stamp as in the other Data_Update: 19 characters of date and time plus
        ' the first digit of the millisecond padded to 3 digits.
        gupdchk(0) = gupdchk(0).Substring(0, 20)                                   '先頭から20文字を取得
        Try

            'UPDATE 該当レコードの更新
            strSQL = Sql_Update_Set_01()
            ' A result of zero raises the same "another user" error, which is logged below and
            ' rethrown to the caller.
            If db.ExecuteSql5(strSQL, -1) = 0 Then

                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The session copy of gupdchk is refreshed here even though the caller may still roll
            ' back its transaction later.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim ua As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, ua, guserid, "J07023画", Sub_Name, ex.Source, ex.Message))
            ' The exception goes back to the caller after logging, so this overload shows no
            ' message itself.
            Throw ex
        End Try

    End Function

End Class
