' Loads, checks and saves one JISY061 row for the fiscal year, prefecture and insurer held in the
' session's Param_Struct, shown as text boxes on a Web Forms page titled with the
' 国民健康保険組合療養給付費補助金対象費用額算出表 heading. Page_Load reads the session on every request. On the first
' request it sets up the boxes and calls Data_Set, which runs the Sql_Select_Set query over ODBC
' and hands the first row to Gamen_Set. Data_Update writes the row back and records an update
' stamp in Session("UpdChk"). Data_Check rebuilds error work tables through ClsCheck, marks the MK
' labels, stores Param back and opens the error print page. The overloads that take an OdbcDbIf
' work on the caller's connection and rethrow after logging; the ones without it open their own
' connection, report errors with JMsgBox and return False.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J0501画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request. The key built below joins the 4-digit year of gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ as
    ''' yyyyMM, the prefecture number padded to 2 digits, the insurer number padded to 3 and gdiv
    ''' padded to 2. For example, prefecture 7, insurer 45 and gdiv 1 end the key in "0704501",
    ''' giving 17 characters while each number fits its width; a wider number makes the key longer.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッションが無い場合エラーページへ(s_script.jsで設定)
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response, so without Param the rest of
            ' Page_Load does not run.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm is the same structure that Data_Check later changes and writes back to
            ' Session("Param").
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        'DB接続文字の引き渡し
        guserid = pm.guserid                                  'ログインＩＤ

        ' The prefecture number, insurer number and fiscal year go into the WHERE clause of
        ' Sql_Select_Set. Together with gﾈﾝｹﾞﾂ and gdiv they are also copied into ClsCheck in
        ' Data_Check.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ  '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                  '対象処理年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                    '年度
        gdiv = pm.gdiv

        ' Of these flags, only gikbn1 is changed again in this page, through pm in Data_Check.
        gmenu = pm.gmenu        'メニュー区分
        gikbn1 = pm.gikbn1      '帳票区分（１次点検後）１：１次点検後　２：チェック後
        gikbn2 = pm.gikbn2      '帳票区分（２次点検後）１：２次点検後　２：チェック後
        gikbn3 = pm.gikbn3      '帳票区分（３次点検後）１：３次点検後　２：チェック後
        gskbn1 = pm.gskbn1      '市区町村モード１：町村
        gskbn2 = pm.gskbn2      '市区町村モード８：市区町村
        gskbn3 = pm.gskbn3      'その他

        'キー
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '更新チェック用作業エリア
        If Not Session("UpdChk") Is Nothing Then
            ' Data_Update writes a fresh stamp to index 0 of gupdchk. After a successful update it
            ' copies that stamp to index 1 and stores the array back under this same session key.
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' The setup below runs only on the first request. Postbacks neither repeat it nor reload
        ' the boxes from the database.
        If Not Page.IsPostBack Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When gLock is 1 the page becomes view-only: the register and check buttons are
            ' hidden. The back button loses the unsaved-data confirm, so this clear must come
            ' after the confirm is assigned above.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' NENDO is hidden here and again after its text is filled below, so on first load the
            ' year text is set but never shown.
            NENDO.Visible = False

            ' Only the boxes listed here become read-only. Others, such as J0071, J0076, J0171 and
            ' J0175, stay editable.
            J0011.ReadOnly = True
            J0012.ReadOnly = True
            J0013.ReadOnly = True
            J0016.ReadOnly = True
            J0021.ReadOnly = True
            J0022.ReadOnly = True
            J0023.ReadOnly = True
            J0026.ReadOnly = True
            J0032.ReadOnly = True
            J0042.ReadOnly = True
            J0051.ReadOnly = True
            J0052.ReadOnly = True
            J0053.ReadOnly = True
            J0056.ReadOnly = True
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0063.ReadOnly = True
            J0066.ReadOnly = True
            J0072.ReadOnly = True
            J0073.ReadOnly = True
            J0082.ReadOnly = True
            J0083.ReadOnly = True
            J0092.ReadOnly = True
            J0093.ReadOnly = True
            J0102.ReadOnly = True
            J0103.ReadOnly = True

            J0111.ReadOnly = True
            J0112.ReadOnly = True
            J0113.ReadOnly = True
            J0114.ReadOnly = True
            J0115.ReadOnly = True
            J0121.ReadOnly = True
            J0122.ReadOnly = True
            J0123.ReadOnly = True
            J0124.ReadOnly = True
            J0125.ReadOnly = True
            J0132.ReadOnly = True
            J0142.ReadOnly = True
            J0151.ReadOnly = True
            J0152.ReadOnly = True
            J0153.ReadOnly = True
            J0154.ReadOnly = True
            J0155.ReadOnly = True
            J0161.ReadOnly = True
            J0162.ReadOnly = True
            J0163.ReadOnly = True
            J0164.ReadOnly = True
            J0165.ReadOnly = True
            J0172.ReadOnly = True
            J0173.ReadOnly = True
            J0182.ReadOnly = True
            J0183.ReadOnly = True
            J0192.ReadOnly = True
            J0193.ReadOnly = True
            J0202.ReadOnly = True
            J0203.ReadOnly = True

            ' When a box gets focus, the browser selects all of its text, so typing replaces the
            ' old value. Both editable and read-only boxes get this handler.
            Text001.Attributes.Add("onfocus", "this.select();")
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0016.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0026.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0056.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0063.Attributes.Add("onfocus", "this.select();")
            J0066.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0076.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0086.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0096.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0103.Attributes.Add("onfocus", "this.select();")
            J0106.Attributes.Add("onfocus", "this.select();")

            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0113.Attributes.Add("onfocus", "this.select();")
            J0114.Attributes.Add("onfocus", "this.select();")
            J0115.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0123.Attributes.Add("onfocus", "this.select();")
            J0124.Attributes.Add("onfocus", "this.select();")
            J0125.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")
            J0153.Attributes.Add("onfocus", "this.select();")
            J0154.Attributes.Add("onfocus", "this.select();")
            J0155.Attributes.Add("onfocus", "this.select();")
            J0161.Attributes.Add("onfocus", "this.select();")
            J0162.Attributes.Add("onfocus", "this.select();")
            J0163.Attributes.Add("onfocus", "this.select();")
            J0164.Attributes.Add("onfocus", "this.select();")
            J0165.Attributes.Add("onfocus", "this.select();")
            J0171.Attributes.Add("onfocus", "this.select();")
            J0172.Attributes.Add("onfocus", "this.select();")
            J0173.Attributes.Add("onfocus", "this.select();")
            J0174.Attributes.Add("onfocus", "this.select();")
            J0175.Attributes.Add("onfocus", "this.select();")
            J0181.Attributes.Add("onfocus", "this.select();")
            J0182.Attributes.Add("onfocus", "this.select();")
            J0183.Attributes.Add("onfocus", "this.select();")
            J0184.Attributes.Add("onfocus", "this.select();")
            J0185.Attributes.Add("onfocus", "this.select();")
            J0191.Attributes.Add("onfocus", "this.select();")
            J0192.Attributes.Add("onfocus", "this.select();")
            J0193.Attributes.Add("onfocus", "this.select();")
            J0194.Attributes.Add("onfocus", "this.select();")
            J0195.Attributes.Add("onfocus", "this.select();")
            J0201.Attributes.Add("onfocus", "this.select();")
            J0202.Attributes.Add("onfocus", "this.select();")
            J0203.Attributes.Add("onfocus", "this.select();")
            J0204.Attributes.Add("onfocus", "this.select();")
            J0205.Attributes.Add("onfocus", "this.select();")

            Text002.Attributes.Add("onfocus", "this.select();")

            ' gﾈﾝﾄﾞ is passed to the cm helpers as an 8-digit yyyyMMdd string, both for NENDO and
            ' for the heading below.
            NENDO.Text = (cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度")
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額算出表"

            ' The padding gives fixed-width codes, for example prefecture 7 becomes "07" and
            ' insurer 45 becomes "045". These padded texts are what go into the condition strings
            ' for cm.Refer.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer-name condition uses both HCD and TCD, not the insurer number alone.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' The return value is ignored. If the load fails, JMsgBox reports it inside Data_Set
            ' and the boxes keep their markup values.
            Call Data_Set()

            ' Walks only the page's top-level controls and their direct children, and focuses the
            ' first visible, editable TextBox in each container. Exit For leaves only the inner
            ' loop, so the outer loop continues and a match in a later container calls Focus
            ' again. The exact type-name comparison means TextBox subclasses never match.
            For Each ctl As Object In Page.Controls
                For Each ct As Object In ctl.Controls
                    If ct.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ct.Visible = True And ct.ReadOnly = False Then
                            ct.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' データセット処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean
        ' Opens its own connection, runs the Sql_Select_Set query and passes the first row to
        ' Gamen_Set. It returns True even when no row matches, in which case the screen is left
        ' unchanged. It returns False only when an exception was caught and reported with JMsgBox.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim Data_Set_Bool As Boolean = False

        strSQL = Sql_Select_Set()

        Try

            ' Connecting inside Try means a connection failure is reported like any other error,
            ' and Finally still calls Disconnect.
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            dr = db.ExecuteSql2(strSQL, -1)

            ' Only the first row is read. Any further rows from the query are not shown.
            If dr.HasRows Then
                dr.Read()
                Call Gamen_Set(dr)
            End If

            Data_Set_Bool = True
        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before disconnecting, on both success and failure. It is
            ' still Nothing when the failure came before the query ran.
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try

        Return Data_Set_Bool

    End Function

    ''' <summary>
    ''' データセット処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Uses the caller's db and never connects, commits or disconnects it, so the caller owns
        ' the connection and any transaction. On error it logs and rethrows instead of showing a
        ' message, so whenever it returns, it returns True.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim Data_Set_Bool As Boolean = False

        ' The name is taken by reflection, so the log line records "Data_Set".
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()

        Try

            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows Then
                dr.Read()
                Call Gamen_Set(dr)
            End If

            ' With no Finally block, the reader is disposed here on success and in Catch on
            ' failure.
            dr.Dispose()

            Data_Set_Bool = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The arguments are, in order: client host address, browser name with version, user
            ' id, page name, method name, exception source and message. They must stay in the
            ' order that the placeholders of cm.ErrorLogMessageFormat expect.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                                      System.Web.HttpContext.Current.Request.UserHostAddress, _
                                      Request.Browser.Browser & Request.Browser.Version, _
                                      guserid, _
                                      "J0501画", _
                                      methodName, _
                                      ex.Source, _
                                      ex.Message))
            ' After logging, the exception goes back to the caller; this method does not touch the
            ' connection.
            Throw ex
        End Try

        Return Data_Set_Bool

    End Function

    ''' <summary>
    ''' データ更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Update() As Boolean
        ' Stamps gupdchk(0) with the current time and runs Sql_Update_Set_01 in its own
        ' transaction. After the commit it copies the stamp to gupdchk(1) and stores the array in
        ' Session("UpdChk"). On any failure it shows the message and returns False.
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim tran_flg As Boolean = False
        Dim Data_Update_Bool As Boolean = False

        '更新チェック用項目作成
        Dim dnow As DateTime = DateTime.Now
        gupdchk(0) = dnow.ToString("yyyy/MM/dd HH:mm:ss") & dnow.Millisecond.ToString("000")
        ' Keeps 20 characters: the 19-character "yyyy/MM/dd HH:mm:ss" stamp plus only the first
        ' digit of the millisecond padded to 3 digits. For example, 457 ms adds "4" and 7 ms adds "0". The
        ' millisecond always gives at least one digit, so the cut never runs past the end of the
        ' string.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            ' If Connect throws, tran_flg is still False, so Catch neither rolls back nor
            ' disconnects.
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            ' The flag is set before BeginTransaction, so a failure while beginning also leads to
            ' RollbackTransaction in Catch.
            tran_flg = True
            db.BeginTransaction()

            '更新クエリー作成（テーブル１）
            strSQL = Sql_Update_Set_01()
            ' A result of 0 is turned into an exception whose message says another user has
            ' already processed the data. Catch then rolls back and shows that message.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The session stamp below changes only after the commit succeeds. Any failure up to
            ' this point leaves Session("UpdChk") without the new stamp.
            db.CommitTransaction()

            db.Disconnect()

            '更新チェック用項目セット
            gupdchk(1) = gupdchk(0)
            ' The array is stored back under the key Page_Load reads, so the next request starts
            ' with both stamps equal to the new value.
            Session("UpdChk") = gupdchk

            Data_Update_Bool = True
        Catch ex As Exception
            ' Rollback and disconnect happen only once a transaction was started.
            If tran_flg = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return Data_Update_Bool

    End Function

    ''' <summary>
    ''' データ更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Runs the same stamp and update on the caller's connection, with no commit or rollback
        ' here. A zero result or any error is logged and rethrown, leaving the rollback to the
        ' caller. Session("UpdChk") is updated as soon as the statement succeeds, before the
        ' caller commits.
        Dim strSQL As String = ""
        Dim Data_Update_Bool As Boolean = False

        ' Reflection gives "Data_Update" for the log line.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新チェック用項目作成
        Dim dnow As DateTime = DateTime.Now
        gupdchk(0) = dnow.ToString("yyyy/MM/dd HH:mm:ss") & dnow.Millisecond.ToString("000")
        ' As in the other Data_Update, the stamp is cut to 20 characters: the seconds plus the
        ' first digit of the millisecond padded to 3 digits.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            '更新クエリー作成（テーブル１）
            strSQL = Sql_Update_Set_01()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新チェック用項目セット
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update_Bool = True
        Catch ex As Exception
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                                      System.Web.HttpContext.Current.Request.UserHostAddress, _
                                      Request.Browser.Browser & Request.Browser.Version, _
                                      guserid, _
                                      "J0501画", _
                                      methodName, _
                                      ex.Source, _
                                      ex.Message))
            Throw ex
        End Try

        Return Data_Update_Bool

    End Function

    ''' <summary>
    ''' データチェック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Check() As Boolean
        ' Opens a ClsCheck, copies the page's key values into it, clears the MK labels and
        ' rebuilds the HJERR work tables. Each error code found with 正誤 = '×' then marks its
        ' labels "ERR". It returns True when every step ran, whether or not any errors were found,
        ' and False when an exception was caught and reported.
        Dim Data_Check_Bool As Boolean = False

        Dim CheckData As New ClsCheck
        CheckData.Open()

        '２．J0501テーブル存在時
        CheckData.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        CheckData.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        CheckData.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        CheckData.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        CheckData.gdiv = gdiv

        'データチェック 1.該当データ有り 2.該当データ無し 3.テーブルがない

        Try

            ' Labels are cleared first so that marks from an earlier check do not remain. After
            ' the checks, a label shows ERR if any code that marks it was found. For example,
            ' EJ51001, EJ51003 and EJ51004 all mark J0012MK.
            J0011MK.Text = ""
            J0012MK.Text = ""
            J0013MK.Text = ""
            J0016MK.Text = ""
            J0021MK.Text = ""
            J0022MK.Text = ""
            J0023MK.Text = ""
            J0026MK.Text = ""
            J0032MK.Text = ""
            J0042MK.Text = ""
            J0051MK.Text = ""
            J0052MK.Text = ""
            J0053MK.Text = ""
            J0056MK.Text = ""
            J0061MK.Text = ""
            J0062MK.Text = ""
            J0063MK.Text = ""
            J0066MK.Text = ""
            J0072MK.Text = ""
            J0082MK.Text = ""
            J0092MK.Text = ""
            J0102MK.Text = ""

            J0111MK.Text = ""
            J0112MK.Text = ""
            J0113MK.Text = ""
            J0114MK.Text = ""
            J0115MK.Text = ""
            J0121MK.Text = ""
            J0122MK.Text = ""
            J0123MK.Text = ""
            J0124MK.Text = ""
            J0125MK.Text = ""

            J0151MK.Text = ""
            J0152MK.Text = ""
            J0153MK.Text = ""
            J0154MK.Text = ""
            J0155MK.Text = ""
            J0161MK.Text = ""
            J0162MK.Text = ""
            J0163MK.Text = ""
            J0164MK.Text = ""
            J0165MK.Text = ""
            J0115MK.Text = ""

            'データチェック画面用作業用テーブルの初期化
            CheckData.HJERR削()
            CheckData.HJERRW削()

            CheckData.J0501CHK(0)

            'データチェック画面用作業用テーブルの作成
            CheckData.HJERR作(18)

            '"EJ51001"

            If CheckData.Exist(1, "EJ51001", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' Each check passes its code, table HJERR, column ERRCD and the condition 正誤 = '×'
                ' to CheckData.Exist. EJ51001 marks the column-2 labels of rows 01, 03, 07 and 09.
                J0012MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0072MK.Text = "ERR"
                J0092MK.Text = "ERR"
            End If

            '"EJ51002"

            If CheckData.Exist(1, "EJ51002", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' EJ51002 marks the column-2 labels of rows 02, 04, 08 and 10.
                J0022MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0102MK.Text = "ERR"

            End If

            '"EJ51003"

            If CheckData.Exist(1, "EJ51003", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0011MK.Text = "ERR"
                J0012MK.Text = "ERR"
                J0013MK.Text = "ERR"
                J0016MK.Text = "ERR"

            End If

            '"EJ51004"

            If CheckData.Exist(1, "EJ51004", "HJERR", "ERRCD", "正誤 = '×' ") Then

                ' EJ51004 to EJ51011 each mark a single label, and each of those labels is also
                ' marked by EJ51001, EJ51002, EJ51003 or EJ51012.
                J0012MK.Text = "ERR"

            End If

            '"EJ51005"

            If CheckData.Exist(1, "EJ51005", "HJERR", "ERRCD", "正誤 = '×' ") Then

                J0022MK.Text = "ERR"

            End If

            '"EJ51006"

            If CheckData.Exist(1, "EJ51006", "HJERR", "ERRCD", "正誤 = '×' ") Then

                J0032MK.Text = "ERR"

            End If

            '"EJ51007"

            If CheckData.Exist(1, "EJ51007", "HJERR", "ERRCD", "正誤 = '×' ") Then

                J0042MK.Text = "ERR"

            End If

            '"EJ51008"

            If CheckData.Exist(1, "EJ51008", "HJERR", "ERRCD", "正誤 = '×' ") Then

                J0072MK.Text = "ERR"

            End If

            '"EJ51009"

            If CheckData.Exist(1, "EJ51009", "HJERR", "ERRCD", "正誤 = '×' ") Then

                J0082MK.Text = "ERR"

            End If

            '"EJ51010"

            If CheckData.Exist(1, "EJ51010", "HJERR", "ERRCD", "正誤 = '×' ") Then

                J0092MK.Text = "ERR"

            End If

            '"EJ51011"

            If CheckData.Exist(1, "EJ51011", "HJERR", "ERRCD", "正誤 = '×' ") Then

                J0102MK.Text = "ERR"

            End If

            '"EJ51012"

            If CheckData.Exist(1, "EJ51012", "HJERR", "ERRCD", "正誤 = '×' ") Then

                ' EJ51012, EJ51013 and EJ51014 each mark a whole row of four labels (columns 1, 2,
                ' 3 and 6), in the same way EJ51003 marks row 01.
                J0021MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0023MK.Text = "ERR"
                J0026MK.Text = "ERR"

            End If

            '"EJ51013"

            If CheckData.Exist(1, "EJ51013", "HJERR", "ERRCD", "正誤 = '×' ") Then

                J0051MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0053MK.Text = "ERR"
                J0056MK.Text = "ERR"

            End If

            '"EJ51014"

            If CheckData.Exist(1, "EJ51014", "HJERR", "ERRCD", "正誤 = '×' ") Then

                J0061MK.Text = "ERR"
                J0062MK.Text = "ERR"
                J0063MK.Text = "ERR"
                J0066MK.Text = "ERR"

            End If

            '"EJ51015"

            If CheckData.Exist(1, "EJ51015", "HJERR", "ERRCD", "正誤 = '×' ") Then

                ' EJ51015 to EJ51018 each mark five labels (columns 1 to 5) for rows 11, 12, 15
                ' and 16.
                J0111MK.Text = "ERR"
                J0112MK.Text = "ERR"
                J0113MK.Text = "ERR"
                J0114MK.Text = "ERR"
                J0115MK.Text = "ERR"

            End If

            '"EJ51016"

            If CheckData.Exist(1, "EJ51016", "HJERR", "ERRCD", "正誤 = '×' ") Then

                J0121MK.Text = "ERR"
                J0122MK.Text = "ERR"
                J0123MK.Text = "ERR"
                J0124MK.Text = "ERR"
                J0125MK.Text = "ERR"

            End If

            '"EJ51017"

            If CheckData.Exist(1, "EJ51017", "HJERR", "ERRCD", "正誤 = '×' ") Then

                J0151MK.Text = "ERR"
                J0152MK.Text = "ERR"
                J0153MK.Text = "ERR"
                J0154MK.Text = "ERR"
                J0155MK.Text = "ERR"

            End If

            '"EJ51018"

            If CheckData.Exist(1, "EJ51018", "HJERR", "ERRCD", "正誤 = '×' ") Then

                J0161MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0163MK.Text = "ERR"
                J0164MK.Text = "ERR"
                J0165MK.Text = "ERR"

            End If

            ' The changed flag is written back to Session("Param"), so later requests reading
            ' Param see the new value.
            pm.gikbn1 = 2

            Session("Param") = pm

            ' The print window opens only after every check has run. If any earlier step throws,
            ' no window opens and gikbn1 stays unchanged.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check_Bool = True
        Catch ex As Exception
            Call JMsgBox("Data_Check", ex.Message)
        Finally

            ' Closing in Finally releases the ClsCheck on both success and failure.
            CheckData.Close()
        End Try

        Return Data_Check_Bool

    End Function

#Region "SQL文"
    ''' <summary>
    ''' データセット用Sql文の連結処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String
        ' Builds the SELECT for Data_Set. Every column is aliased with a tb1_ prefix, so code
        ' reading the row must use the aliased names. The boxes left editable in Page_Load are
        ' listed first, then the read-only ones, then UPDCHK.
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL & ",tb1.J0076 as tb1_J0076"
        strSQL = strSQL & ",tb1.J0086 as tb1_J0086"
        strSQL = strSQL & ",tb1.J0096 as tb1_J0096"
        strSQL = strSQL & ",tb1.J0106 as tb1_J0106"
        strSQL = strSQL & ",tb1.J0171 as tb1_J0171"
        strSQL = strSQL & ",tb1.J0174 as tb1_J0174"
        strSQL = strSQL & ",tb1.J0181 as tb1_J0181"
        strSQL = strSQL & ",tb1.J0184 as tb1_J0184"
        strSQL = strSQL & ",tb1.J0191 as tb1_J0191"
        strSQL = strSQL & ",tb1.J0194 as tb1_J0194"
        strSQL = strSQL & ",tb1.J0201 as tb1_J0201"
        strSQL = strSQL & ",tb1.J0204 as tb1_J0204"
        strSQL = strSQL & ",tb1.J0175 as tb1_J0175"
        strSQL = strSQL & ",tb1.J0185 as tb1_J0185"
        strSQL = strSQL & ",tb1.J0195 as tb1_J0195"
        strSQL = strSQL & ",tb1.J0205 as tb1_J0205"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL & ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL & ",tb1.J0026 as tb1_J0026"
        strSQL = strSQL & ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL & ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL & ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL & ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL & ",tb1.J0053 as tb1_J0053"
        strSQL = strSQL & ",tb1.J0056 as tb1_J0056"
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL & ",tb1.J0063 as tb1_J0063"
        strSQL = strSQL & ",tb1.J0066 as tb1_J0066"
        strSQL = strSQL & ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL & ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL & ",tb1.J0083 as tb1_J0083"
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL & ",tb1.J0093 as tb1_J0093"
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL & ",tb1.J0103 as tb1_J0103"

        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL & ",tb1.J0113 as tb1_J0113"
        strSQL = strSQL & ",tb1.J0114 as tb1_J0114"
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115"
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL & ",tb1.J0123 as tb1_J0123"
        strSQL = strSQL & ",tb1.J0124 as tb1_J0124"
        strSQL = strSQL & ",tb1.J0125 as tb1_J0125"
        strSQL = strSQL & ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL & ",tb1.J0142 as tb1_J0142"

        strSQL = strSQL & ",tb1.J0151 as tb1_J0151"
        strSQL = strSQL & ",tb1.J0152 as tb1_J0152"
        strSQL = strSQL & ",tb1.J0153 as tb1_J0153"
        strSQL = strSQL & ",tb1.J0154 as tb1_J0154"
        strSQL = strSQL & ",tb1.J0155 as tb1_J0155"
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL & ",tb1.J0163 as tb1_J0163"
        strSQL = strSQL & ",tb1.J0164 as tb1_J0164"
        strSQL = strSQL & ",tb1.J0165 as tb1_J0165"
        strSQL = strSQL & ",tb1.J0172 as tb1_J0172"
        strSQL = strSQL & ",tb1.J0173 as tb1_J0173"
        strSQL = strSQL & ",tb1.J0182 as tb1_J0182"
        strSQL = strSQL & ",tb1.J0183 as tb1_J0183"
        strSQL = strSQL & ",tb1.J0192 as tb1_J0192"
        strSQL = strSQL & ",tb1.J0193 as tb1_J0193"
        strSQL = strSQL & ",tb1.J0202 as tb1_J0202"
        strSQL = strSQL & ",tb1.J0203 as tb1_J0203"

        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"

        strSQL = strSQL & " from JISY061 as tb1"
        ' NENDO is compared as quoted text built from gﾈﾝﾄﾞ, while TCD and HCD are compared as
        ' bare numbers. DIV is fixed at 00, so gdiv is not used here. HCD must also lie between
        ' 300 and 887: insurer 45 gives HCD = 45, which is outside the range, so no row is
        ' returned and Data_Set leaves the boxes unchanged, while insurer 350 passes.
        strSQL = strSQL & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD between 300 and 887  and  tb1.DIV = 00"
        ' The statement text ends with a semicolon before it is returned.
        strSQL = strSQL & ";"

        Return strSQL

    End Function


#End Region

End Class
