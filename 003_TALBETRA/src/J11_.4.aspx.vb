' Code-behind for a single-record form over table JISY12, keyed by year, prefecture code and
' insurer code. Each Page_Load copies the session parameter object pm into page fields. On the
' first request it also locks most text boxes, fills the heading and master-table names, and loads
' one row: Data_Set builds its query with Sql_Select_Set and passes the open reader to Gamen_Set.
' Data_Check runs ClsCheck to rebuild the HJERR error table, flags fields whose codes are marked
' '×', then opens the error print page. Data_Update writes through a connection supplied by the
' caller and keeps its update stamp in gupdchk, which is stored under the UpdChk session entry so
' it survives postbacks.
Imports System.Web.UI.WebControls

Partial Public Class J11画
    Inherits System.Web.UI.Page

#Region "初期処理"
    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without the parameter object there is no year, prefecture or insurer key.
        ' Response.Redirect with only a URL ends the response, so the pm copies below do not run
        ' on a timed-out session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm is a page field. Data_Check later changes pm.gikbn1 and writes the whole object
            ' back to Session("Param"), so changes made there are seen here on the next load.
            pm = Session("Param")
        End If
        ' These fields are refreshed from pm on every request, postbacks included, because page
        ' fields do not survive between requests.
        guserid = pm.guserid                '操作者
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv                      '診療区分
        gmenu = pm.gmenu                    'メニュー
        gikbn1 = pm.gikbn1                  'メニュー区分1
        gikbn2 = pm.gikbn2                  'メニュー区分2
        gikbn3 = pm.gikbn3                  'メニュー区分3
        gskbn1 = pm.gskbn1                  'メニュー集計区分1
        gskbn2 = pm.gskbn2                  'メニュー集計区分2
        gskbn3 = pm.gskbn3                  'メニュー集計区分3

        'ｷｰ情報
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
            gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
            gdiv.ToString("d2")

        '自動戻るボタンが押された場合
        If Not Session("UpdChk") Is Nothing Then
            ' gupdchk is restored from the value Data_Update stored after its last successful
            ' write. Without this step a postback would start again from the page's initial value.
            gupdchk = Session("UpdChk")
        End If

        ' The setup below runs only on the first request. On postbacks the controls keep their
        ' settings and values through view state, and Data_Set is not called again.
        If IsPostBack = False Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' With gLock = 1 the form is view-only. The register and check buttons are hidden, and
            ' the back button's confirm prompt is cleared so leaving needs no confirmation.
            If pm.gLock = 1 Then
                '参照モード
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            Else
            End If

            '================================================================================================================
            '画面項目の項目属性(隠し項目,読み取り専用の設定)
            '================================================================================================================
            NENDO.Visible = False

            ' These J09xx fields are both read-only and hidden. They are still selected in
            ' Sql_Select_Set, so their values stay loaded on the page without being shown.
            J0902.ReadOnly = True
            J0902.Visible = False
            J0906.ReadOnly = True
            J0906.Visible = False
            J0901.ReadOnly = True
            J0901.Visible = False
            J0910.ReadOnly = True
            J0910.Visible = False
            J0912.ReadOnly = True
            J0912.Visible = False
            J0913.ReadOnly = True
            J0913.Visible = False
            J0914.ReadOnly = True
            J0914.Visible = False
            J0915.ReadOnly = True
            J0915.Visible = False
            J0916.ReadOnly = True
            J0916.Visible = False
            J0919.ReadOnly = True
            J0919.Visible = False
            J0903.ReadOnly = True
            J0903.Visible = False
            J0905.ReadOnly = True
            J0905.Visible = False
            J0917.ReadOnly = True
            J0917.Visible = False
            J0907.ReadOnly = True
            J0907.Visible = False
            J0911.ReadOnly = True
            J0911.Visible = False
            J0918.ReadOnly = True
            J0918.Visible = False
            ' From here on, fields stay visible but read-only. J0064 and J0073 get the focus
            ' handler below but are not set read-only in this method.
            J0011.ReadOnly = True
            J0012.ReadOnly = True
            J0013.ReadOnly = True
            J0021.ReadOnly = True
            J0023.ReadOnly = True
            J0031.ReadOnly = True
            J0032.ReadOnly = True
            J0033.ReadOnly = True
            J0224.ReadOnly = True
            J0229.ReadOnly = True
            J0230.ReadOnly = True
            J0233.ReadOnly = True
            J0234.ReadOnly = True
            J0235.ReadOnly = True
            J0236.ReadOnly = True
            J0237.ReadOnly = True
            J0238.ReadOnly = True
            J0807.ReadOnly = True
            J0226.ReadOnly = True
            J0228.ReadOnly = True
            J0239.ReadOnly = True
            J0801.ReadOnly = True
            J0804.ReadOnly = True
            J0240.ReadOnly = True
            J0371.ReadOnly = True
            J0376.ReadOnly = True
            J0377.ReadOnly = True
            J0372.ReadOnly = True
            J0361.ReadOnly = True
            J0362.ReadOnly = True
            J0351.ReadOnly = True
            J0352.ReadOnly = True
            J0341.ReadOnly = True
            J0342.ReadOnly = True
            J0331.ReadOnly = True
            J0332.ReadOnly = True
            J0291.ReadOnly = True
            J0292.ReadOnly = True
            J0281.ReadOnly = True
            J0282.ReadOnly = True
            J0271.ReadOnly = True
            J0272.ReadOnly = True
            J0261.ReadOnly = True
            J0262.ReadOnly = True
            J0251.ReadOnly = True
            J0252.ReadOnly = True
            J0241.ReadOnly = True
            J0242.ReadOnly = True
            J0051.ReadOnly = True
            J0056.ReadOnly = True
            J0057.ReadOnly = True
            J0052.ReadOnly = True
            J0151.ReadOnly = True
            J0152.ReadOnly = True
            J0601.ReadOnly = True
            J0606.ReadOnly = True
            J0607.ReadOnly = True
            J0602.ReadOnly = True
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0065.ReadOnly = True
            J0071.ReadOnly = True
            J0072.ReadOnly = True
            J0075.ReadOnly = True
            J0081.ReadOnly = True
            J0082.ReadOnly = True
            J0084.ReadOnly = True
            J0085.ReadOnly = True
            ' On focus, a text box selects its whole content, so typing replaces the value instead
            ' of adding to it. Read-only and hidden fields get the handler too.
            J0902.Attributes.Add("onfocus", "this.select();")
            J0906.Attributes.Add("onfocus", "this.select();")
            J0901.Attributes.Add("onfocus", "this.select();")
            J0910.Attributes.Add("onfocus", "this.select();")
            J0912.Attributes.Add("onfocus", "this.select();")
            J0913.Attributes.Add("onfocus", "this.select();")
            J0914.Attributes.Add("onfocus", "this.select();")
            J0915.Attributes.Add("onfocus", "this.select();")
            J0916.Attributes.Add("onfocus", "this.select();")
            J0919.Attributes.Add("onfocus", "this.select();")
            J0903.Attributes.Add("onfocus", "this.select();")
            J0905.Attributes.Add("onfocus", "this.select();")
            J0917.Attributes.Add("onfocus", "this.select();")
            J0907.Attributes.Add("onfocus", "this.select();")
            J0911.Attributes.Add("onfocus", "this.select();")
            J0918.Attributes.Add("onfocus", "this.select();")
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0033.Attributes.Add("onfocus", "this.select();")
            J0234.Attributes.Add("onfocus", "this.select();")
            J0235.Attributes.Add("onfocus", "this.select();")
            J0224.Attributes.Add("onfocus", "this.select();")
            J0229.Attributes.Add("onfocus", "this.select();")
            J0230.Attributes.Add("onfocus", "this.select();")
            J0233.Attributes.Add("onfocus", "this.select();")
            J0236.Attributes.Add("onfocus", "this.select();")
            J0237.Attributes.Add("onfocus", "this.select();")
            J0238.Attributes.Add("onfocus", "this.select();")
            J0807.Attributes.Add("onfocus", "this.select();")
            J0226.Attributes.Add("onfocus", "this.select();")
            J0228.Attributes.Add("onfocus", "this.select();")
            J0239.Attributes.Add("onfocus", "this.select();")
            J0801.Attributes.Add("onfocus", "this.select();")
            J0804.Attributes.Add("onfocus", "this.select();")
            J0240.Attributes.Add("onfocus", "this.select();")
            J0371.Attributes.Add("onfocus", "this.select();")
            J0376.Attributes.Add("onfocus", "this.select();")
            J0377.Attributes.Add("onfocus", "this.select();")
            J0372.Attributes.Add("onfocus", "this.select();")
            J0361.Attributes.Add("onfocus", "this.select();")
            J0362.Attributes.Add("onfocus", "this.select();")
            J0351.Attributes.Add("onfocus", "this.select();")
            J0352.Attributes.Add("onfocus", "this.select();")
            J0341.Attributes.Add("onfocus", "this.select();")
            J0342.Attributes.Add("onfocus", "this.select();")
            J0331.Attributes.Add("onfocus", "this.select();")
            J0332.Attributes.Add("onfocus", "this.select();")
            J0291.Attributes.Add("onfocus", "this.select();")
            J0292.Attributes.Add("onfocus", "this.select();")
            J0281.Attributes.Add("onfocus", "this.select();")
            J0282.Attributes.Add("onfocus", "this.select();")
            J0271.Attributes.Add("onfocus", "this.select();")
            J0272.Attributes.Add("onfocus", "this.select();")
            J0261.Attributes.Add("onfocus", "this.select();")
            J0262.Attributes.Add("onfocus", "this.select();")
            J0251.Attributes.Add("onfocus", "this.select();")
            J0252.Attributes.Add("onfocus", "this.select();")
            J0241.Attributes.Add("onfocus", "this.select();")
            J0242.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0056.Attributes.Add("onfocus", "this.select();")
            J0057.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")
            J0601.Attributes.Add("onfocus", "this.select();")
            J0606.Attributes.Add("onfocus", "this.select();")
            J0607.Attributes.Add("onfocus", "this.select();")
            J0602.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0064.Attributes.Add("onfocus", "this.select();")
            J0065.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0075.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0084.Attributes.Add("onfocus", "this.select();")
            J0085.Attributes.Add("onfocus", "this.select();")
            ' NENDO is filled with the era-style year and then hidden again. The heading on the
            ' next line uses cm.GetWarekiR with the same yyyyMMdd input.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & "　国民健康保険組合療養給付費補助金算出表"
            ' The "00" format pads to two digits, so prefecture 5 becomes "05". That padded text
            ' is then placed unquoted into the TCD filter on the next line.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")             '都道府県コード
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")   '都道府県名
            ' The "000" format pads to three digits, so 12 becomes "012". The insurer-name lookup
            ' filters on both this code and the prefecture code.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")            '保険者コード
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "") '保険者名
            'データセット
            Data_Set()
            'フォーカス設定
            For Each item In Me.Page.Controls
                ' The loop looks only at the page's controls and their direct children. Exit For
                ' leaves just the inner loop, so the outer loop goes on to the next container and
                ' may call Focus on another text box.
                For Each ctr In item.Controls
                    ' The check compares the exact type-name string, so only plain TextBox
                    ' controls match; subclasses do not. Because ctr is late-bound, this check
                    ' keeps the ReadOnly access on the next line to text boxes only.
                    If ctr.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctr.Visible = True And ctr.ReadOnly = False Then
                            ctr.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

    End Sub
#End Region

#Region "画面データ取得"
    ''' <summary>
    ''' 画面データ取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean

        ' This overload opens its own connection and always disconnects in Finally. The overload
        ' that takes a db parameter instead uses a connection owned by the caller.
        Dim odr As Odbc.OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim db1 As OdbcDbIf = New OdbcDbIf
        Dim rtn As Boolean = False

        'SQL文の取得
        sSql = Sql_Select_Set()

        ' Any error from connect, query or Gamen_Set is shown with JMsgBox, not thrown, so
        ' Page_Load carries on and sets focus.
        Try
            'DBオープン
            db1.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            'SQL文実行
            odr = db1.ExecuteSql2(sSql, -1)

            'データの取得（1レコードのみ）
            If odr.HasRows = True Then
                ' Only the first row is read. When no row matches, Gamen_Set is skipped, the
                ' fields stay empty, and the result is still True.
                odr.Read()
                '画面へデータを表示
                Call Gamen_Set(odr)
            End If

            rtn = True

        Catch ex As Exception
            'エラーメッセージ編集
            Call JMsgBox("Data_Set", ex.Message)
            ' Leaving from inside Catch still runs Finally. The function then returns rtn, which
            ' is still False.
            Exit Function

        Finally
            '終了処理
            If Not odr Is Nothing Then odr.Dispose()
            ' This runs on success and on failure, so the connection opened above never outlives
            ' the call.
            db1.Disconnect()
        End Try

        Return rtn

    End Function
#End Region


#Region "画面データ取得"
    ''' <summary>
    ''' 画面データ取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        ' The caller owns db and its lifetime, so this overload never disconnects. Errors are
        ' logged and passed back to the caller.
        Dim odr As Odbc.OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim rtn As Boolean = False          '関数戻り値

        ' The method's own name is captured for the error log line written in Catch.
        Dim sProcName As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        'SQL文の取得
        sSql = Sql_Select_Set()

        Try
            'SQL文実行
            odr = db.ExecuteSql2(sSql, -1)

            'データの取得（1レコードのみ）
            If odr.HasRows = True Then
                odr.Read()
                '画面へデータを表示
                Call Gamen_Set(odr)
            End If

            '終了処理
            odr.Dispose()

            rtn = True

        Catch ex As Exception
            ' The reader is disposed here because an exception skips the Dispose call in the Try
            ' block.
            If odr IsNot Nothing Then odr.Dispose()

            'エラーメッセージ編集
            Dim UserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserAgent As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            ' The log line records client address, browser name and version, user, screen name,
            ' method, exception source and message, filled into cm.ErrorLogMessageFormat.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, UserAgent, guserid, "J11画", sProcName, ex.Source, ex.Message))
            ' The exception is rethrown after logging, so the caller holding the connection
            ' decides what to do next.
            Throw ex

        End Try

        Return rtn

    End Function
#End Region

#Region "画面データ更新処理１"
    ''' <summary>
    ''' 画面データ更新処理１
    ''' </summary>
    ''' <param name="db"></param>
    ''' <remarks></remarks>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim sSql As String = ""
        Dim rtn As Boolean = False          '関数戻り値

        Dim sProcName As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        'タイムスタンプの作成
        Dim dt As DateTime = DateTime.Now
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters, and the millisecond number is padded to 3
        ' digits. The cut to 20 keeps only its first digit: 456 ms adds "4" and 7 ms adds "0".
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' The timestamp is cut to a fixed 20-character length before it is used.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'SQL文の取得
            sSql = Sql_Update_Set_01()

            'SQL実行
            If db.ExecuteSql5(sSql, -1) = 0 Then
                ' When ExecuteSql5 reports zero, the write is taken as having hit no row. It is
                ' treated as a concurrent change and raised with a message telling the user to go
                ' back to the menu.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Only after a successful write does slot 1 receive the new stamp. It is then saved to
            ' the session, and Page_Load restores it from there on later postbacks.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            rtn = True

        Catch ex As Exception
            'エラーメッセージ編集
            Dim UserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserAgent As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, UserAgent, guserid, "J11画", sProcName, ex.Source, ex.Message))
            ' The exception is logged and rethrown; rtn stays False only on paths that never reach
            ' Return.
            Throw ex

        End Try

        Return rtn

    End Function
#End Region


#Region "エラーチェック"
    ''' <summary>
    ''' エラーチェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Check() As Boolean

        ' itemc holds the one text box that should get focus after the check. It stays Nothing
        ' unless error code EJ11001 is found.
        Dim itemc As TextBox
        Dim rtn As Boolean = False      '関数戻り値

        ' The check object is opened before the Try block and closed in Finally, so its resources
        ' are released even when a step fails.
        Dim clschk As ClsCheck = New ClsCheck
        clschk.Open()

        ' The checker receives the same year, month, prefecture, insurer and treatment-division
        ' values that this page read from pm.
        clschk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clschk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clschk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clschk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        clschk.gdiv = gdiv                  '診療区分

        Try
            ' Markers from an earlier check are cleared first; otherwise a field fixed since the
            ' last run would still show ERR.
            J0073MK.Text = ""
            J0251MK.Text = ""
            J0071MK.Text = ""
            J0261MK.Text = ""
            J0151MK.Text = ""
            J0271MK.Text = ""
            J0281MK.Text = ""
            J0291MK.Text = ""
            J0376MK.Text = ""
            J0331MK.Text = ""
            J0341MK.Text = ""
            J0351MK.Text = ""
            J0361MK.Text = ""

            itemc = Nothing

            'エラーテーブルの削除
            clschk.HJERR削()
            clschk.HJERRW削()

            clschk.J11CHK(0)

            'エラーテーブル作成
            clschk.HJERR作(23)

            ' Each line asks whether HJERR holds the given error code with 正誤 = '×' and, if so,
            ' marks the matching field. Only EJ11001 also picks a field to focus.
            If clschk.Exist(1, "EJ11001", "HJERR", "ERRCD", "正誤='×' ") = True Then J0073MK.Text = "ERR" : itemc = J0073
            If clschk.Exist(1, "EJ11002", "HJERR", "ERRCD", "正誤='×' ") = True Then J0251MK.Text = "ERR"
            If clschk.Exist(1, "EJ11004", "HJERR", "ERRCD", "正誤='×' ") = True Then J0071MK.Text = "ERR"
            If clschk.Exist(1, "EJ11008", "HJERR", "ERRCD", "正誤='×' ") = True Then J0261MK.Text = "ERR"
            If clschk.Exist(1, "EJ11009", "HJERR", "ERRCD", "正誤='×' ") = True Then J0151MK.Text = "ERR"
            If clschk.Exist(1, "EJ11015", "HJERR", "ERRCD", "正誤='×' ") = True Then J0271MK.Text = "ERR"
            If clschk.Exist(1, "EJ11016", "HJERR", "ERRCD", "正誤='×' ") = True Then J0281MK.Text = "ERR"
            If clschk.Exist(1, "EJ11017", "HJERR", "ERRCD", "正誤='×' ") = True Then J0291MK.Text = "ERR"
            If clschk.Exist(1, "EJ11019", "HJERR", "ERRCD", "正誤='×' ") = True Then J0331MK.Text = "ERR"
            If clschk.Exist(1, "EJ11020", "HJERR", "ERRCD", "正誤='×' ") = True Then J0341MK.Text = "ERR"
            If clschk.Exist(1, "EJ11021", "HJERR", "ERRCD", "正誤='×' ") = True Then J0351MK.Text = "ERR"
            ' EJ11022 and EJ11023 both mark J0376MK, so either error shows the same marker.
            If clschk.Exist(1, "EJ11022", "HJERR", "ERRCD", "正誤='×' ") = True Then J0376MK.Text = "ERR"
            If clschk.Exist(1, "EJ11023", "HJERR", "ERRCD", "正誤='×' ") = True Then J0376MK.Text = "ERR"
            If clschk.Exist(1, "EJ11026", "HJERR", "ERRCD", "正誤='×' ") = True Then J0361MK.Text = "ERR"

            ' Focus moves only when EJ11001 fired. Otherwise focus stays where Page_Load put it.
            If Not itemc Is Nothing Then
                itemc.Focus()
            End If

            '印刷処理
            pm.gikbn1 = 2 'ｴﾗｰ
            Session("Param") = pm

            ' The error print page opens after every check that completes without an exception,
            ' whether or not any field was flagged.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            rtn = True

        Catch ex As Exception
            'エラーメッセージ編集
            Call JMsgBox("Data_Check", ex.Message)

        Finally
            ' Close runs on success and on failure, matching the Open called before the Try block.
            clschk.Close()
        End Try

        Return rtn

    End Function
#End Region

#Region "SQL文作成(SELECT)"
    ''' <summary>
    ''' SQL文(SELECT)編集
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String

        ' Each column is aliased with a tb1_ prefix, and the reader handed to Gamen_Set carries
        ' these alias names. A column added here must keep that prefix pattern.
        Dim sSql As String = ""

        sSql = "select "
        sSql += " tb1.NENDO as tb1_NENDO"            '年度
        sSql += ",tb1.TCD as tb1_TCD"                '都道府県コード
        sSql += ",tb1.HCD as tb1_HCD"                '保険者コード

        sSql += ",tb1.J0011 as tb1_J0011"
        sSql += ",tb1.J0012 as tb1_J0012"
        sSql += ",tb1.J0013 as tb1_J0013"
        sSql += ",tb1.J0021 as tb1_J0021"
        sSql += ",tb1.J0023 as tb1_J0023"
        sSql += ",tb1.J0031 as tb1_J0031"
        sSql += ",tb1.J0032 as tb1_J0032"
        sSql += ",tb1.J0033 as tb1_J0033"
        sSql += ",tb1.J0902 as tb1_J0902"
        sSql += ",tb1.J0224 as tb1_J0224"
        sSql += ",tb1.J0906 as tb1_J0906"
        sSql += ",tb1.J0229 as tb1_J0229"
        sSql += ",tb1.J0901 as tb1_J0901"
        sSql += ",tb1.J0230 as tb1_J0230"
        sSql += ",tb1.J0910 as tb1_J0910"
        sSql += ",tb1.J0233 as tb1_J0233"
        sSql += ",tb1.J0912 as tb1_J0912"
        sSql += ",tb1.J0234 as tb1_J0234"
        sSql += ",tb1.J0913 as tb1_J0913"
        sSql += ",tb1.J0235 as tb1_J0235"
        sSql += ",tb1.J0914 as tb1_J0914"
        sSql += ",tb1.J0236 as tb1_J0236"
        sSql += ",tb1.J0915 as tb1_J0915"
        sSql += ",tb1.J0237 as tb1_J0237"
        sSql += ",tb1.J0916 as tb1_J0916"
        sSql += ",tb1.J0238 as tb1_J0238"
        sSql += ",tb1.J0919 as tb1_J0919"
        sSql += ",tb1.J0807 as tb1_J0807"
        sSql += ",tb1.J0903 as tb1_J0903"
        sSql += ",tb1.J0226 as tb1_J0226"
        sSql += ",tb1.J0905 as tb1_J0905"
        sSql += ",tb1.J0228 as tb1_J0228"
        sSql += ",tb1.J0917 as tb1_J0917"
        sSql += ",tb1.J0239 as tb1_J0239"
        sSql += ",tb1.J0907 as tb1_J0907"
        sSql += ",tb1.J0801 as tb1_J0801"
        sSql += ",tb1.J0911 as tb1_J0911"
        sSql += ",tb1.J0804 as tb1_J0804"
        sSql += ",tb1.J0918 as tb1_J0918"
        sSql += ",tb1.J0240 as tb1_J0240"
        sSql += ",tb1.J0371 as tb1_J0371"
        sSql += ",tb1.J0376 as tb1_J0376"
        sSql += ",tb1.J0377 as tb1_J0377"
        sSql += ",tb1.J0372 as tb1_J0372"
        sSql += ",tb1.J0361 as tb1_J0361"
        sSql += ",tb1.J0362 as tb1_J0362"
        sSql += ",tb1.J0351 as tb1_J0351"
        sSql += ",tb1.J0352 as tb1_J0352"
        sSql += ",tb1.J0341 as tb1_J0341"
        sSql += ",tb1.J0342 as tb1_J0342"
        sSql += ",tb1.J0331 as tb1_J0331"
        sSql += ",tb1.J0332 as tb1_J0332"
        sSql += ",tb1.J0291 as tb1_J0291"
        sSql += ",tb1.J0292 as tb1_J0292"
        sSql += ",tb1.J0281 as tb1_J0281"
        sSql += ",tb1.J0282 as tb1_J0282"
        sSql += ",tb1.J0271 as tb1_J0271"
        sSql += ",tb1.J0272 as tb1_J0272"
        sSql += ",tb1.J0261 as tb1_J0261"
        sSql += ",tb1.J0262 as tb1_J0262"
        sSql += ",tb1.J0251 as tb1_J0251"
        sSql += ",tb1.J0252 as tb1_J0252"
        sSql += ",tb1.J0241 as tb1_J0241"
        sSql += ",tb1.J0242 as tb1_J0242"
        sSql += ",tb1.J0051 as tb1_J0051"
        sSql += ",tb1.J0056 as tb1_J0056"
        sSql += ",tb1.J0057 as tb1_J0057"
        sSql += ",tb1.J0052 as tb1_J0052"
        sSql += ",tb1.J0151 as tb1_J0151"
        sSql += ",tb1.J0152 as tb1_J0152"
        sSql += ",tb1.J0601 as tb1_J0601"
        sSql += ",tb1.J0606 as tb1_J0606"
        sSql += ",tb1.J0607 as tb1_J0607"
        sSql += ",tb1.J0602 as tb1_J0602"
        sSql += ",tb1.J0061 as tb1_J0061"
        sSql += ",tb1.J0062 as tb1_J0062"
        sSql += ",tb1.J0064 as tb1_J0064"
        sSql += ",tb1.J0065 as tb1_J0065"
        sSql += ",tb1.J0071 as tb1_J0071"
        sSql += ",tb1.J0073 as tb1_J0073"
        sSql += ",tb1.J0072 as tb1_J0072"
        sSql += ",tb1.J0075 as tb1_J0075"
        sSql += ",tb1.J0081 as tb1_J0081"
        sSql += ",tb1.J0082 as tb1_J0082"
        sSql += ",tb1.J0084 as tb1_J0084"
        sSql += ",tb1.J0085 as tb1_J0085"
        ' UPDCHK is read together with the data columns and ends up in the same reader passed to
        ' Gamen_Set.
        sSql += ",tb1.UPDCHK as tb1_UPDCHK"          '更新チェック
        sSql += " from JISY12 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as unquoted
        ' numbers. DIV is fixed at 00 rather than taken from gdiv. HCD must fall within 300 to
        ' 887: for TCD 5 and HCD 12 the filter reads "tb1.TCD = 5 and tb1.HCD = 12", the range
        ' test fails, and no row is returned.
        sSql += "  where tb1.NENDO =  '" _
                & gﾈﾝﾄﾞ _
                & "'  and  tb1.TCD =  " _
                & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & "  and  tb1.HCD =  " _
                & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                & " and  tb1.HCD between 300 and 887 " _
                & " and  tb1.DIV = 00"
        ' The statement ends with a semicolon and is passed unchanged to ExecuteSql2.
        sSql += ";"

        Return sSql

    End Function


#End Region


End Class
