' Shows one JISY012 row, chosen by the year, prefecture code and insurer code in Session("Param"),
' and saves it back; only J0082, J0092, J0142, J0122 and J0172 can be edited. Page_Load copies the
' session parameters on every request, and on the first request it fills the heading labels and
' calls Data_Set. Data_Set runs the query from Sql_Select_Set and passes the reader to Gamen_Set.
' Gamen_Set fills the boxes and keeps the row's UPDCHK value in gupdchk(1) and Session("UpdChk").
' The save path is 登録ボタン_Click, then Gamen_Check, then one transaction of Data_Update,
' ClsKousin.J0102更 and a Data_Set reload; the UPDATE succeeds only while UPDCHK still holds the
' value that was read. ﾁｪｯｸボタン flags error labels from ClsCheck results, and 戻るボタン either records
' the finished state or deletes an unsaved row before it redirects.
Imports System.Data.Odbc
Public Class J0102画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copied from the session parameter on every request; it is used only as the user column in
    ''' LogWrite error records and Log_Put entries.
    ''' </summary>
    Private guserid As String                       'ハンドルユーザーID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                   '都道府県
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                     '保険者
    Dim gﾈﾝｹﾞﾂ As Date                              '年月
    ''' <summary>
    ''' Concatenated straight into the SQL WHERE clauses below, so there it is rendered by VB's
    ''' default Date-to-String conversion for the current culture, not by an explicit format such as
    ''' the "yyyy" used for the PDF name.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date                               '年度    
    Dim gdiv As Integer                             '事業区分
    Dim gmenu As String                             '移動元メニューＮＯ

    Dim gikbn1 As Integer                           'Ｈ２０（集計）
    Dim gikbn2 As Integer                           'Ｈ２０（千人）
    Dim gikbn3 As Integer                           'Ｈ２０（千世帯）
    Dim gskbn1 As String                            'Ｈ２０（集計）５表示
    Dim gskbn2 As String                            'Ｈ２０（千人）５表示
    Dim gskbn3 As String                            'Ｈ２０（千世帯）５表示
    ''' <summary>
    ''' Built in Page_Load from the year, month, prefecture, insurer and division values.
    ''' </summary>
    Dim gchkkey As String                           'チェック用保険者コード

    ''' <summary>
    ''' Slot 0 holds the stamp about to be written and slot 1 holds the stamp the row is expected to
    ''' still carry; slot 2 is only saved and restored by 登録ボタン_Click. Page_Load replaces this array
    ''' with Session("UpdChk") whenever that exists, so the values survive postbacks.
    ''' </summary>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Shared helper used here for era-year text, master-table lookups, the error-log format and
    ''' log writing.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Stays Nothing until Page_Load reads Session("Param"); every handler depends on Page_Load
    ''' having run first, which ASP.NET guarantees before control events.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct = Nothing      'パラメーター

    ''' <summary>
    ''' Runs on every request: the field copies are needed on postbacks too, because page fields are
    ''' not kept between requests. Control setup and the database read happen only on the first
    ''' request.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        '***********************
        '*
        '* パラメータを取得
        '*
        '***********************
        'パラメーター情報チェック
        If Session("Param") Is Nothing Then
            'ログイン画面にジャンプ
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")       'パラメーター情報の取得
        End If

        '変数に値を保管
        guserid = pm.guserid                            'ユーザーＩＤ
        ' Response.Redirect with one argument ends the response, so when the session has no Param
        ' none of these lines run and pm is never Nothing past this point.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ        '都道府県
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ             '保険者
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                            '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                              '年度    
        gdiv = pm.gdiv                                  '事業区分
        gmenu = pm.gmenu                                '移動元メニューＮＯ

        gikbn1 = pm.gikbn1                           'Ｈ２０（集計）
        gikbn2 = pm.gikbn2                           'Ｈ２０（千人）
        gikbn3 = pm.gikbn3                           'Ｈ２０（千世帯）
        gskbn1 = pm.gskbn1                           'Ｈ２０（集計）５表示
        gskbn2 = pm.gskbn2                           'Ｈ２０（千人）５表示
        gskbn3 = pm.gskbn3                           'Ｈ２０（千世帯）５表示

        ' Fixed-width key while each number fits its width: year 2020-04-01, month 2020-05,
        ' prefecture 1, insurer 5 and division 3 give "2020" & "202005" & "01" & "005" & "03" =
        ' "20202020050100503".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' On postbacks this restores the stamps saved by Gamen_Set or by a successful update;
        ' without a session entry, the fresh empty array declared above stays in use.
        If Session("UpdChk") Is Nothing = False Then
            gupdchk = Session("UpdChk")
        End If

        '初期処理============================================
        If Not IsPostBack Then

            '戻るボタン押下時アラート
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            'ロック時はアラート表示しない 20200728
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '入力項目制御
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0063.ReadOnly = True
            J0064.ReadOnly = True
            J0065.ReadOnly = True
            J0066.ReadOnly = True
            J0071.ReadOnly = True
            J0072.ReadOnly = True
            J0073.ReadOnly = True
            J0074.ReadOnly = True

            ' Of each four-field group only the second field (J0082, J0092, J0142, J0122, J0172)
            ' stays editable; those five are exactly the boxes Gamen_Check validates. J0061 to
            ' J0074 are all read-only.
            J0081.ReadOnly = True
            J0083.ReadOnly = True
            J0084.ReadOnly = True
            J0091.ReadOnly = True
            J0093.ReadOnly = True
            J0094.ReadOnly = True

            J0141.ReadOnly = True
            J0143.ReadOnly = True
            J0144.ReadOnly = True
            J0121.ReadOnly = True
            J0123.ReadOnly = True
            J0124.ReadOnly = True

            J0171.ReadOnly = True
            J0173.ReadOnly = True
            J0174.ReadOnly = True


            '入力項目のフォーカス取得時の値全選択
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0063.Attributes.Add("onfocus", "this.select();")
            J0064.Attributes.Add("onfocus", "this.select();")
            J0065.Attributes.Add("onfocus", "this.select();")
            J0066.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0074.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0084.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0094.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0143.Attributes.Add("onfocus", "this.select();")
            J0144.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0123.Attributes.Add("onfocus", "this.select();")
            J0124.Attributes.Add("onfocus", "this.select();")
            J0171.Attributes.Add("onfocus", "this.select();")
            J0172.Attributes.Add("onfocus", "this.select();")
            J0173.Attributes.Add("onfocus", "this.select();")
            J0174.Attributes.Add("onfocus", "this.select();")


            '年度
            NENDO.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            '都道府県
            TCD.Text = (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
            ' TCD.Text carries the leading zero, so prefecture 1 gives the condition "TCD = 01",
            ' which SQL reads as the number 1.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            '保険者
            HCD.Text = (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString("000")
            ' Insurer codes can repeat across prefectures, so the name lookup matches on both
            ' codes; for example, insurer 5 in prefecture 1 gives "HCD = 005 and TCD = 01".
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")


            ' When no row matches, Gamen_Set is not called, so the boxes keep their markup values
            ' and Session("UpdChk") is not refreshed here.
            Data_Set()

            '項目にフォーカスを移動
            'TextBox
            For Each p In Page.Controls
                ' p and c are typed Object, so Visible, ReadOnly and Focus are resolved by late
                ' binding at run time; the type-name test ensures that ReadOnly exists. Only the
                ' direct children of each top-level control are searched. Exit For leaves only the
                ' inner loop, so each later top-level control can make its own Focus call.
                For Each c In p.Controls
                    If c.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If (c.Visible = True) And (c.ReadOnly = False) Then
                            c.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If
    End Sub

    '***************************************************************
    '*
    '*機能　：データ取得処理
    '*名称　：Data_Set()
    '*
    '***************************************************************
    Private Function Data_Set() As Boolean

        '変数宣言
        Dim Rs As OdbcDataReader = Nothing
        ' Standalone read used on the first request: it opens its own connection, reads at most
        ' one row and returns True even when nothing matched. It returns False only when an
        ' exception was caught and shown through JMsgBox.
        Dim strSQL As String = ""
        Dim db1 As New OdbcDbIf
        Dim bln As Boolean = False
        strSQL = Sql_Select_Set()

        Try
            db1.Connect("kokuho", "kokuho", "kokuho", -1)

            Rs = db1.ExecuteSql2(strSQL, -1)

            ' The WHERE clause fixes year, prefecture and insurer, so only the first row is read,
            ' and any further rows are ignored.
            If Rs.HasRows Then

                '対象データがある場合、読込
                Rs.Read()
                Gamen_Set(Rs)

            End If

            bln = True

        Catch ex As Exception

            JMsgBox("Data_Set", ex.Message)

        Finally
            ' Rs is still Nothing if Connect or ExecuteSql2 threw, hence the test; the reader is
            ' disposed before the connection is closed.
            If Not Rs Is Nothing Then Rs.Dispose()
            db1.Disconnect()
        End Try

        Return bln

    End Function

    ''' <summary>
    ''' Overload that runs on the caller's open connection and transaction, so it neither connects
    ''' nor disconnects. A failure is logged and rethrown so that the caller can roll back, which
    ''' means it never returns False.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        '変数宣言
        Dim Rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim bln As Boolean = False
        Dim strFUNNAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()

        Try

            Rs = db.ExecuteSql2(strSQL, -1)
            If Rs.HasRows Then

                '対象データがある場合、読込
                Rs.Read()
                Gamen_Set(Rs)

            End If
            ' There is no Finally block here, so the reader is disposed on both the success path
            ' and in the Catch.
            Rs.Dispose()

            bln = True

        Catch ex As Exception
            If Rs IsNot Nothing Then Rs.Dispose()

            'ログ書込み
            Dim strHOSTADD As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBROWSER As String = Request.Browser.Browser & Request.Browser.Version

            cm.LogWrite(
                                    String.Format(cm.ErrorLogMessageFormat,
                                                  strHOSTADD,
                                                  strBROWSER,
                                                  guserid,
                                                  "J0102画",
                                                  strFUNNAME,
                                                  ex.Source,
                                                  ex.Message))
            Throw (ex)

        End Try

        Return bln

    End Function

    '***************************************************************
    '*
    '*機能　：データ登録処理
    '*名称　：Data_Update()
    '*
    '***************************************************************
    Private Function Data_Update() As Boolean

        '変数宣言
        Dim strSQL As String = ""
        ' Self-contained save that owns its connection and transaction: it commits or rolls back
        ' itself and reports failure through JMsgBox and a False result, instead of throwing.
        Dim db1 As New OdbcDbIf
        Dim bln As Boolean = False
        Dim blnUpdateEnable As Boolean = False

        Dim mTime As System.DateTime = System.DateTime.Now

        ' A "yyyy/MM/dd HH:mm:ss" stamp is 19 characters. The millisecond is padded to 3
        ' digits and the result is cut to 20, so only its first digit is kept: 457 ms gives "4",
        ' 7 ms gives "0" and 700 ms gives "7". Millisecond always adds at least one digit, so
        ' Substring(0, 20) never runs short.
        gupdchk(0) = mTime.ToString("yyyy/MM/dd HH:mm:ss") & mTime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            ' 開始
            db1.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Set only after Connect returns, so a failed connect skips the rollback and
            ' disconnect in the Catch; a failure from BeginTransaction onward still triggers them.
            blnUpdateEnable = True
            db1.BeginTransaction()

            strSQL = Sql_Update_Set_01()
            ' The UPDATE requires UPDCHK to still equal gupdchk(1), so a zero count is treated as
            ' the row having been changed or removed since it was read. The exception sends
            ' control to the rollback.
            Dim count As Integer = db1.ExecuteSql5(strSQL, -1)
            If count = 0 Then
                Throw (New Exception("他のユーザが処理しました。メニューに戻ってください。"))
            End If

            db1.CommitTransaction()
            db1.Disconnect()

            ' After the commit, the stamp just written becomes the expected stamp for the next
            ' save. It is stored in the session so the next postback's Page_Load picks it up.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            bln = True

        Catch ex As Exception

            If blnUpdateEnable Then
                db1.RollbackTransaction()
                db1.Disconnect()
            End If

            JMsgBox("Data_Updatet", ex.Message)

        End Try

        Return bln

    End Function

    ''' <summary>
    ''' Same UPDATE, run inside the caller's transaction. It advances gupdchk(1) and
    ''' Session("UpdChk") before the caller commits, which is why 登録ボタン_Click restores them when a
    ''' later step fails.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        '変数宣言
        Dim strSQL As String = ""
        Dim bln As Boolean = False
        Dim strFUNNAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim mTime As System.DateTime = System.DateTime.Now

        gupdchk(0) = mTime.ToString("yyyy/MM/dd HH:mm:ss") & mTime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            strSQL = Sql_Update_Set_01()
            Dim count As Integer = db.ExecuteSql5(strSQL, -1)
            If count = 0 Then
                Throw (New Exception("他のユーザが処理しました。メニューに戻ってください。"))
            End If

            ' Example: the row was read with stamp "A", and slot 0 now holds a new stamp "B".
            ' After this line both slots hold "B", matching what the row holds once the caller
            ' commits.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            bln = True

        Catch ex As Exception

            'ログ書込み
            Dim strHOSTADD As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBROWSER As String = Request.Browser.Browser & Request.Browser.Version

            cm.LogWrite(
                                    String.Format(cm.ErrorLogMessageFormat,
                                                  strHOSTADD,
                                                  strBROWSER,
                                                  guserid,
                                                  "J0102画",
                                                  strFUNNAME,
                                                  ex.Source,
                                                  ex.Message))
            Throw (ex)

        End Try

        Return bln
    End Function

    '***************************************************************
    '*
    '*機能　：チェック処理
    '*名称　：Data_Check()
    '*
    '***************************************************************
    Private Function Data_Check() As Boolean

        ' Result of the check run; the click handler ignores it. ClsCheck receives only the key
        ' values, never the text box contents.
        Dim bln As Boolean = False
        Dim ckc As New ClsCheck

        ' Open and the key assignments run before the Try, so an exception from them reaches the
        ' click handler instead of JMsgBox.
        ckc.Open()
        ckc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ckc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ckc.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ckc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ckc.gdiv = gdiv

        Try

            'エラーメッセージのクリア
            J0061MK.Text = ""
            J0062MK.Text = ""
            J0063MK.Text = ""
            J0064MK.Text = ""
            J0065MK.Text = ""
            J0066MK.Text = ""

            J0071MK.Text = ""
            J0072MK.Text = ""

            J0081MK.Text = ""

            J0091MK.Text = ""

            J0121MK.Text = ""

            J0141MK.Text = ""

            J0171MK.Text = ""

            'ワークテーブルへの書込み
            ckc.HJERR削()
            ' The four ClsCheck steps must run in this order before any Exist lookup, because
            ' every lookup below reads table HJERR for rows with 正誤 = '×'.
            ckc.HJERRW削()
            ckc.J0102CHK(0)
            ckc.HJERR作(17)

            '入力チェック
            If (ckc.Exist(1, "EJ01201", "HJERR", "ERRCD", "正誤 = '×' ")) = True Then
                ' Each error code maps to one label; a label is set to "ERR" when a failing HJERR
                ' row with that ERRCD exists. Several labels accept either of two codes, and boxes
                ' such as J0073 or J0083 have no label.
                J0061MK.Text = "ERR"
            End If
            If (ckc.Exist(1, "EJ01202", "HJERR", "ERRCD", "正誤 = '×' ")) = True Then
                J0064MK.Text = "ERR"
            End If
            If (ckc.Exist(1, "EJ01203", "HJERR", "ERRCD", "正誤 = '×' ")) = True Then
                J0065MK.Text = "ERR"
            End If
            If (ckc.Exist(1, "EJ01219", "HJERR", "ERRCD", "正誤 = '×' ")) = True Then
                J0066MK.Text = "ERR"
            End If

            If (ckc.Exist(1, "EJ01204", "HJERR", "ERRCD", "正誤 = '×' ")) = True _
                Or (ckc.Exist(1, "EJ01211", "HJERR", "ERRCD", "正誤 = '×' ")) = True Then
                J0081MK.Text = "ERR"
            End If

            If (ckc.Exist(1, "EJ01205", "HJERR", "ERRCD", "正誤 = '×' ")) = True _
                Or (ckc.Exist(1, "EJ01212", "HJERR", "ERRCD", "正誤 = '×' ")) = True Then
                J0091MK.Text = "ERR"
            End If

            If (ckc.Exist(1, "EJ01207", "HJERR", "ERRCD", "正誤 = '×' ")) = True _
                Or (ckc.Exist(1, "EJ01213", "HJERR", "ERRCD", "正誤 = '×' ")) = True Then
                J0121MK.Text = "ERR"
            End If

            If (ckc.Exist(1, "EJ01208", "HJERR", "ERRCD", "正誤 = '×' ")) = True _
                Or (ckc.Exist(1, "EJ01209", "HJERR", "ERRCD", "正誤 = '×' ")) = True Then
                J0071MK.Text = "ERR"
            End If

            If (ckc.Exist(1, "EJ01210", "HJERR", "ERRCD", "正誤 = '×' ")) = True Then
                J0072MK.Text = "ERR"
            End If

            If (ckc.Exist(1, "EJ01214", "HJERR", "ERRCD", "正誤 = '×' ")) = True Then
                J0062MK.Text = "ERR"
            End If

            If (ckc.Exist(1, "EJ01215", "HJERR", "ERRCD", "正誤 = '×' ")) = True Then
                J0063MK.Text = "ERR"
            End If

            If (ckc.Exist(1, "EJ01216", "HJERR", "ERRCD", "正誤 = '×' ")) = True _
                Or (ckc.Exist(1, "EJ01218", "HJERR", "ERRCD", "正誤 = '×' ")) = True Then
                J0141MK.Text = "ERR"
            End If

            If (ckc.Exist(1, "EJ01220", "HJERR", "ERRCD", "正誤 = '×' ")) = True _
                Or (ckc.Exist(1, "EJ01221", "HJERR", "ERRCD", "正誤 = '×' ")) = True Then
                J0171MK.Text = "ERR"
            End If

            'エラーリストの表示
            pm.gikbn1 = 2
            ' Writes the changed gikbn1 back to the session object, so later requests that read
            ' Session("Param") see 2. This page's own gikbn1 field is not changed.
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Reached even when labels were flagged, so True means the check ran, not that the
            ' data passed.
            bln = True

        Catch ex As Exception

            JMsgBox("Data_Check", ex.Message)

        Finally
            ckc.Close()
        End Try

        Return bln

    End Function

    '***************************************************************
    '*
    '*機能　：データ取得用SELECT文の設定を行う
    '*名称　：Sql_Select_Set()
    '*
    '***************************************************************
    Private Function Sql_Select_Set() As String

        ' The aliases follow the pattern "tb1_" plus the column name, and Gamen_Set reads columns
        ' by exactly those names. The WHERE clause also restricts HCD to 300–887, so insurer 5
        ' never gets a row, while insurer 301 can.
        Dim strSql As String = ""

        '先頭
        strSql = "select "

        '項目名
        strSql = strSql & " " & "tb1.J0082 as tb1_J0082"
        strSql = strSql & "," & "tb1.J0092 as tb1_J0092"
        strSql = strSql & "," & "tb1.J0122 as tb1_J0122"
        strSql = strSql & "," & "tb1.TCD as tb1_TCD"
        strSql = strSql & "," & "tb1.HCD as tb1_HCD"
        strSql = strSql & "," & "tb1.NENDO as tb1_NENDO"
        strSql = strSql & "," & "tb1.J0142 as tb1_J0142"
        strSql = strSql & "," & "tb1.J0061 as tb1_J0061"
        strSql = strSql & "," & "tb1.J0062 as tb1_J0062"
        strSql = strSql & "," & "tb1.J0063 as tb1_J0063"
        strSql = strSql & "," & "tb1.J0064 as tb1_J0064"
        strSql = strSql & "," & "tb1.J0065 as tb1_J0065"
        strSql = strSql & "," & "tb1.J0066 as tb1_J0066"
        strSql = strSql & "," & "tb1.J0071 as tb1_J0071"
        strSql = strSql & "," & "tb1.J0072 as tb1_J0072"
        strSql = strSql & "," & "tb1.J0073 as tb1_J0073"
        strSql = strSql & "," & "tb1.J0074 as tb1_J0074"
        strSql = strSql & "," & "tb1.J0081 as tb1_J0081"
        strSql = strSql & "," & "tb1.J0083 as tb1_J0083"
        strSql = strSql & "," & "tb1.J0084 as tb1_J0084"
        strSql = strSql & "," & "tb1.J0091 as tb1_J0091"
        strSql = strSql & "," & "tb1.J0093 as tb1_J0093"
        strSql = strSql & "," & "tb1.J0094 as tb1_J0094"
        strSql = strSql & "," & "tb1.J0141 as tb1_J0141"
        strSql = strSql & "," & "tb1.J0143 as tb1_J0143"
        strSql = strSql & "," & "tb1.J0144 as tb1_J0144"
        strSql = strSql & "," & "tb1.J0121 as tb1_J0121"
        strSql = strSql & "," & "tb1.J0123 as tb1_J0123"
        strSql = strSql & "," & "tb1.J0124 as tb1_J0124"
        strSql = strSql & "," & "tb1.J0171 as tb1_J0171"
        strSql = strSql & "," & "tb1.J0172 as tb1_J0172"
        strSql = strSql & "," & "tb1.J0173 as tb1_J0173"
        strSql = strSql & "," & "tb1.J0174 as tb1_J0174"
        ' UPDCHK is read with the amounts so that Gamen_Set can record the stamp the later UPDATE
        ' must match.
        strSql = strSql & "," & "tb1.UPDCHK as tb1_UPDCHK"

        'FROM
        strSql = strSql & " from JISY012 as tb1"

        'Where
        strSql = strSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                              & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                              & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                              & " and  tb1.HCD between 300 and 887"

        'ORDERBY
        strSql = strSql & ";"

        '戻る
        Sql_Select_Set = strSql

    End Function

    '***************************************************************
    '*
    '*機能　：データセット処理
    '*名称　：Gamen_Set()
    '*引数　：Rd          : データリーダー      （INPUT）
    '*
    '***************************************************************
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' IIf evaluates both branches, but String.Format on DBNull yields an empty string, so
        ' nulls safely become "0". The format adds thousands separators and no decimals: 1234567
        ' gives "1,234,567" and 0 gives "0".
        J0061.Text = IIf(IsDBNull(Rd.Item("tb1_J0061")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0061")), "0")
        J0062.Text = IIf(IsDBNull(Rd.Item("tb1_J0062")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0062")), "0")
        J0063.Text = IIf(IsDBNull(Rd.Item("tb1_J0063")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0063")), "0")
        J0064.Text = IIf(IsDBNull(Rd.Item("tb1_J0064")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0064")), "0")
        J0065.Text = IIf(IsDBNull(Rd.Item("tb1_J0065")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0065")), "0")
        J0066.Text = IIf(IsDBNull(Rd.Item("tb1_J0066")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0066")), "0")

        J0071.Text = IIf(IsDBNull(Rd.Item("tb1_J0071")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0071")), "0")
        J0072.Text = IIf(IsDBNull(Rd.Item("tb1_J0072")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0072")), "0")
        J0073.Text = IIf(IsDBNull(Rd.Item("tb1_J0073")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0073")), "0")
        J0074.Text = IIf(IsDBNull(Rd.Item("tb1_J0074")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0074")), "0")

        J0081.Text = IIf(IsDBNull(Rd.Item("tb1_J0081")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0081")), "0")
        J0082.Text = IIf(IsDBNull(Rd.Item("tb1_J0082")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0082")), "0")
        J0083.Text = IIf(IsDBNull(Rd.Item("tb1_J0083")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0083")), "0")
        J0084.Text = IIf(IsDBNull(Rd.Item("tb1_J0084")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0084")), "0")

        J0091.Text = IIf(IsDBNull(Rd.Item("tb1_J0091")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0091")), "0")
        J0092.Text = IIf(IsDBNull(Rd.Item("tb1_J0092")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0092")), "0")
        J0093.Text = IIf(IsDBNull(Rd.Item("tb1_J0093")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0093")), "0")
        J0094.Text = IIf(IsDBNull(Rd.Item("tb1_J0094")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0094")), "0")

        J0141.Text = IIf(IsDBNull(Rd.Item("tb1_J0141")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0141")), "0")
        J0142.Text = IIf(IsDBNull(Rd.Item("tb1_J0142")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0142")), "0")
        J0143.Text = IIf(IsDBNull(Rd.Item("tb1_J0143")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0143")), "0")
        J0144.Text = IIf(IsDBNull(Rd.Item("tb1_J0144")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0144")), "0")

        J0121.Text = IIf(IsDBNull(Rd.Item("tb1_J0121")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0121")), "0")
        J0122.Text = IIf(IsDBNull(Rd.Item("tb1_J0122")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0122")), "0")
        J0123.Text = IIf(IsDBNull(Rd.Item("tb1_J0123")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0123")), "0")
        J0124.Text = IIf(IsDBNull(Rd.Item("tb1_J0124")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0124")), "0")

        J0171.Text = IIf(IsDBNull(Rd.Item("tb1_J0171")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0171")), "0")
        J0172.Text = IIf(IsDBNull(Rd.Item("tb1_J0172")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0172")), "0")
        J0173.Text = IIf(IsDBNull(Rd.Item("tb1_J0173")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0173")), "0")
        J0174.Text = IIf(IsDBNull(Rd.Item("tb1_J0174")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0174")), "0")

        '年度
        NENDO.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"

        ' Slot 0 is cleared because no write is pending. Slot 1 takes the stored UPDCHK, which the
        ' next UPDATE requires the row to still hold.
        gupdchk(0) = ""
        gupdchk(1) = Rd.Item("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Gamen_Set = True

    End Function

    '***************************************************************
    '*
    '*機能　：登録処理　画面チェック
    '*名称　：Gamen_Check()
    '*戻値　：True = エラーなし、False = エラーあり
    '*
    '***************************************************************
    Private Function Gamen_Check() As Boolean
        ' True means an error has been found, the reverse of this function's result. Only the
        ' first bad box is remembered so that the focus goes there.
        Dim bln As Boolean = False
        Dim objBox As System.Web.UI.WebControls.TextBox = Nothing

        ' StrConv Narrow turns full-width input into half-width, so "１２３４" becomes "1234" before
        ' parsing.
        J0082.Text = StrConv(J0082.Text, VbStrConv.Narrow, 0)
        ' Decimal.TryParse accepts thousands separators, so the "1,234" produced by Gamen_Set or
        ' an earlier check still passes. An empty box fails and is counted as an error.
        If Decimal.TryParse(J0082.Text, Nothing) = False Then
            ' The Integer 0 is converted implicitly to "0". Every bad box is reset, but only the
            ' first one gets the focus: with J0082 = "abc" and J0092 = "x", both become "0" and
            ' J0082 is focused.
            J0082.Text = 0
            If bln = False Then
                bln = True
                objBox = J0082
            End If
        Else
            ' The format has no decimal places, so 1234.6 is shown as "1,235", and
            ' Sql_Update_Set_01 later saves that rounded value.
            J0082.Text = String.Format("{0:###,###,###,##0}", CDec(J0082.Text))
        End If

        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0092.Text, Nothing) = False Then
            J0092.Text = 0
            If bln = False Then
                bln = True
                objBox = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If

        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0142.Text, Nothing) = False Then
            J0142.Text = 0
            If bln = False Then
                bln = True
                objBox = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If

        J0122.Text = StrConv(J0122.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0122.Text, Nothing) = False Then
            J0122.Text = 0
            If bln = False Then
                bln = True
                objBox = J0122
            End If
        Else
            J0122.Text = String.Format("{0:###,###,###,##0}", CDec(J0122.Text))
        End If

        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0172.Text, Nothing) = False Then
            J0172.Text = 0
            If bln = False Then
                bln = True
                objBox = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If

        ' When any box failed, the message and focus are registered and the function returns
        ' False, so 登録ボタン_Click stops before opening a connection.
        If bln = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            objBox.Focus()
            Gamen_Check = False
            Exit Function
        Else
            Gamen_Check = True
        End If

    End Function

    '***************************************************************
    '*
    '*機能　：データ更新用UPDATE文の設定を行う
    '*名称　：Sql_Update_Set_01()
    '*
    '***************************************************************
    Private Function Sql_Update_Set_01() As String

        ' Every box is parsed with Decimal.Parse, read-only ones included, so each text must
        ' parse; the separators that Gamen_Set and Gamen_Check add are accepted ("1,234" writes
        ' 1234). UPDCHK is set to the new stamp in gupdchk(0), and the WHERE clause requires the
        ' old stamp in gupdchk(1) plus the same year, prefecture, insurer and HCD range as the
        ' SELECT.
        Dim strSQL As String

        '先頭
        strSQL = "UPDATE JISY012 SET "

        '更新情報
        ' J0061
        strSQL = strSQL & " J0061 =  " & Decimal.Parse(J0061.Text).ToString
        ' J0062
        strSQL = strSQL & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        ' J0063
        strSQL = strSQL & ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        ' J0064
        strSQL = strSQL & ",J0064 =  " & Decimal.Parse(J0064.Text).ToString
        ' J0065
        strSQL = strSQL & ",J0065 =  " & Decimal.Parse(J0065.Text).ToString
        ' J0066
        strSQL = strSQL & ",J0066 =  " & Decimal.Parse(J0066.Text).ToString

        ' J0071
        strSQL = strSQL & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        ' J0072
        strSQL = strSQL & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        ' J0073
        strSQL = strSQL & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        ' J0074
        strSQL = strSQL & ",J0074 =  " & Decimal.Parse(J0074.Text).ToString

        ' J0081
        strSQL = strSQL & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        ' J0082
        strSQL = strSQL & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        ' J0083
        strSQL = strSQL & ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        ' J0084
        strSQL = strSQL & ",J0084 =  " & Decimal.Parse(J0084.Text).ToString

        ' J0091
        strSQL = strSQL & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        ' J0092
        strSQL = strSQL & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        ' J0093
        strSQL = strSQL & ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        ' J0094
        strSQL = strSQL & ",J0094 =  " & Decimal.Parse(J0094.Text).ToString

        ' J0141
        strSQL = strSQL & ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        ' J0142
        strSQL = strSQL & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        ' J0143
        strSQL = strSQL & ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        ' J0144
        strSQL = strSQL & ",J0144 =  " & Decimal.Parse(J0144.Text).ToString

        ' J0121
        strSQL = strSQL & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        ' J0122
        strSQL = strSQL & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        ' J0123
        strSQL = strSQL & ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        ' J0124
        strSQL = strSQL & ",J0124 =  " & Decimal.Parse(J0124.Text).ToString

        ' J0171
        strSQL = strSQL & ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        ' J0172
        strSQL = strSQL & ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        ' J0173
        strSQL = strSQL & ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        ' J0174
        strSQL = strSQL & ",J0174 =  " & Decimal.Parse(J0174.Text).ToString

        ' UPDCHK
        strSQL = strSQL & ",UPDCHK = '" & gupdchk(0) & "'"

        '抽出条件
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                            & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                            & " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & " and  HCD between 300 and 887"

        'MAX UpdChk
        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(1) & "';"

        '戻る
        Sql_Update_Set_01 = strSQL

    End Function

    '***************************************************************
    '*
    '*機能　：「ﾁｪｯｸボタン」ボタンをクリック
    '*名称　：ﾁｪｯｸボタン_Click（sender As Object, e As EventArgs）
    '*引数　：sender       : イベントソース      （INPUT）
    '*　　　：e            : イベントデータ      （INPUT）
    '*
    '***************************************************************
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        'チェック処理呼び出し
        Data_Check()

    End Sub

    '***************************************************************
    '*
    '*機能　：「登録」ボタンをクリック
    '*名称　：登録ボタン_Click（sender As Object, e As EventArgs）
    '*引数　：sender       : イベントソース      （INPUT）
    '*　　　：e            : イベントデータ      （INPUT）
    '*
    '***************************************************************
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim MainDB As New OdbcDbIf
        ' Snapshot of the stamp slots taken before Data_Update changes them, so the Catch can put
        ' them back.
        Dim updchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim strFUNNAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Validation runs before any connection is opened, so a bad entry costs no database work.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        updchk(0) = gupdchk(0)
        updchk(1) = gupdchk(1)
        updchk(2) = gupdchk(2)
        Try
            MainDB.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Data_Update, ClsKousin and the reload all run on MainDB inside this one transaction
            ' and are committed together below.
            MainDB.BeginTransaction()

            'J0102テーブル更新
            Data_Update(MainDB)

            ' ClsKousin receives the same MainDB object and the same year, prefecture and insurer
            ' keys as this page.
            Dim kousinCls As New ClsKousin(MainDB)
            kousinCls.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kousinCls.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kousinCls.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kousinCls.J0102更(0)
            '画面表示
            Data_Set(MainDB)

            ' Clearing OnClientClick, which is kept in ViewState, stops the 戻る confirmation after
            ' a successful save. It also steers 戻るボタン_Click into its branch for saved data.
            MainDB.CommitTransaction()
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            '登録完了後、戻るボタンにフォーカスあてる
            戻るボタン.Focus()
        Catch ex As Exception
            ' Data_Update may already have advanced slot 1 and the session copy to a stamp that
            ' the rollback discards. For example, with "A" stored and "B" written, putting back
            ' "A" lets the next attempt match the row again.
            gupdchk(0) = String.Empty
            gupdchk(1) = updchk(1)
            gupdchk(2) = updchk(2)
            Session("UpdChk") = gupdchk
            MainDB.RollbackTransaction()

            'ログ書込み
            Dim strHOSTADD As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBROWSER As String = Request.Browser.Browser & Request.Browser.Version

            cm.LogWrite(
                                    String.Format(cm.ErrorLogMessageFormat,
                                                  strHOSTADD,
                                                  strBROWSER,
                                                  guserid,
                                                  "J0102画",
                                                  strFUNNAME,
                                                  ex.Source,
                                                  ex.Message))

            JMsgBox(strFUNNAME, ex.Message)
        Finally
            ' Runs on success and on failure, so the connection opened in the Try is always
            ' released.
            MainDB.Disconnect()
        End Try

    End Sub

    '***************************************************************
    '*
    '*機能　：「仕様」ボタンをクリック
    '*名称　：仕様ボタン_Click（sender As Object, e As EventArgs）
    '*引数　：sender       : イベントソース      （INPUT）
    '*　　　：e            : イベントデータ      （INPUT）
    '*
    '***************************************************************
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The file name takes the year: a 2021-04-01 year opens "PDF/J010200_2021.pdf".
        Window_Open("PDF/J010200_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    '***************************************************************
    '*
    '*機能　：「戻る」ボタンをクリック
    '*名称　：戻るボタン_Click（sender As Object, e As EventArgs）
    '*引数　：sender       : イベントソース      （INPUT）
    '*　　　：e            : イベントデータ      （INPUT）
    '*
    '***************************************************************
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        'ロックされている場合メニューはジャンプのみ
        If pm.gLock = 1 Then
            ' When locked, the redirect ends the response, so neither the closing update nor the
            ' delete below ever runs.
            If gmenu = "" Then
                'メニューへジャンプ
                Response.Redirect("JMENU1.aspx")
            Else
                'メニューへジャンプ
                Response.Redirect(gmenu)
            End If
        End If

        'アラートがボタンにｾｯﾄされていないとき
        If 戻るボタン.OnClientClick = "" Then

            ' An empty OnClientClick here means a save succeeded on this page during this visit,
            ' because 登録ボタン_Click clears it and lock states have already redirected.
            Dim cls As New ClsJan

            '-----------------------------
            'アラートがボタンにｾｯﾄされていないときは締め状況を実績Ver0（０）に更新する
            '-----------------------------
            cls.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式１－２", "")

        Else
            ' This branch is reached when the user confirmed leaving without a save on this visit.
            Dim KYDB As New OdbcDbIf
            Dim strSql As String

            '「戻る」ボタン押下でデータのない状態で戻った場合はデータをDeleteする
            'データのない状態で戻った場合、他画面に戻った時、そのままの数値で入っているのを避けるため。
            strSql = "Delete From JISY012 " _
                     & "Where NENDO ='" & gﾈﾝﾄﾞ & "' " _
                     & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " _
                     & "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The row is deleted only when FLG36 for this year, prefecture and insurer is 0. Any
            ' other value keeps the row, and the cancellation is still logged.
            Dim 締め状況 As Decimal = cm.Refer2("実績有無表", "FLG36", "NENDO ='" & gﾈﾝﾄﾞ & "' " _
                                               & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " _
                                               & "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            ' The DELETE has no HCD range condition, unlike the SELECT and the UPDATE.
            If 締め状況 = 0 Then
                KYDB.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    KYDB.ExecuteSql5(strSql, -1)
                Finally
                    ' Disconnect and Dispose sit in a Finally block, so the connection is released
                    ' even if the DELETE throws; that exception then propagates out of the
                    ' handler.
                    KYDB.Disconnect()
                    KYDB.Dispose()
                End Try
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式１－２（キャンセル）", "")

        End If

        ' Both branches finish here; an empty gmenu falls back to the default menu page.
        If gmenu = "" Then
            'メニューへジャンプ
            Response.Redirect("JMENU1.aspx")
        Else
            'メニューへジャンプ
            Response.Redirect(gmenu)
        End If

    End Sub

    '***************************************************************
    '*
    '*機能　：Windows Open
    '*名称　：Window_Open()
    '*引数　：pName           : ファイル名称  （INPUT）
    '*　　　：pTitle          : ウィンドウ名  （INPUT）
    '*
    '***************************************************************
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim flg As Integer
        Dim ms As String

        ' Random.Next(99999) returns 0–99998, padded to five digits (42 gives "00042"). Startup
        ' scripts with a repeated type and key are registered only once, so distinct keys let
        ' several windows open from one response.
        Dim rnd As New Random
        flg = 99999
        flg = rnd.Next(flg)
        ms = flg.ToString("00000")

        'FunctionがCallされたら、クライアント側でWindowsOpen
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & ms, "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    'メッセージボックス表示
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        '改行とカッコを外す
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' Removing CR, LF and quote characters keeps pMsg2 inside the single-quoted alert text;
        ' pMsg1 is inserted as-is. Because the key "Mess1" is fixed, only the first JMsgBox call
        ' in a response registers its script.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
