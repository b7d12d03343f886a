' Code-behind for an ASP.NET page that shows one stored row in a grid of read-only text boxes and
' writes an update back over ODBC. Page_Load copies the values held in Session("Param") into
' page-level fields and builds gchkkey. On the first request it also sets up the buttons and the
' grid, fills the header labels and calls the self-connecting Data_Set, which reads one row
' through Sql_Select_Set and Gamen_Set. The second Data_Set overload and Data_Update work on a
' caller-supplied OdbcDbIf, log through the same error format and rethrow. Data_Update stamps
' gupdchk and saves it to Session("UpdChk"), and Page_Load reads that array back on every request.
Imports System.Data.Odbc
Imports System.Reflection
Imports System.Web.Services

Partial Public Class J090111画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面ロード時に実行
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' 2017/07/07 CHG 【KR-000019-A】国日特対応（見出し・フォーマット）
    ''' </remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッションが無効の場合、ログインページへ遷移
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the current response, so none of the code
            ' below runs for an expired session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Every field copied below is read from this pm, so the Else branch is the only path
            ' that reaches the rest of Page_Load.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These copies are made on every request, postbacks included, so handlers such as
        ' Data_Update can use guserid and the other g fields without reading the session again.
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

        ' The key is four digits of the year, six digits of year and month, then two, three and
        ' two digit codes, 17 characters in all. With a prefecture number of 1, an insurer number
        ' of 5 and gdiv of 3, the last three parts are "01", "005" and "03". A code wider than its
        ' pad, such as 123 under "d2", is written out in full and makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '更新チェック用
        If Not Session("UpdChk") Is Nothing Then
            ' Data_Update writes elements 0 and 1 of this array, so it depends on an array of at
            ' least two elements restored here.
            gupdchk = CType(Session("UpdChk"), String())
        End If

        'ポストバックでない時の処理
        If IsPostBack = False Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When pm.gLock is 1 the register and check buttons are hidden and the back button's
            ' leave-page confirmation is removed. With nothing to register, there is nothing to
            ' lose by leaving.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' NENDO is hidden here and hidden again after its text is set further down, so the
            ' label never shows even though it is filled.
            NENDO.Visible = False
            ' All 150 grid cells (J01 to J05, each with rows 1 to 5 and columns 1 to 6) become
            ' read-only. That keeps every one of them out of the first-editable-box focus search
            ' at the end of Page_Load.
            J0111.ReadOnly = True
            J0112.ReadOnly = True
            J0113.ReadOnly = True
            J0114.ReadOnly = True
            J0115.ReadOnly = True
            J0116.ReadOnly = True
            J0121.ReadOnly = True
            J0122.ReadOnly = True
            J0123.ReadOnly = True
            J0124.ReadOnly = True
            J0125.ReadOnly = True
            J0126.ReadOnly = True
            J0131.ReadOnly = True
            J0132.ReadOnly = True
            J0133.ReadOnly = True
            J0134.ReadOnly = True
            J0135.ReadOnly = True
            J0136.ReadOnly = True
            J0141.ReadOnly = True
            J0142.ReadOnly = True
            J0143.ReadOnly = True
            J0144.ReadOnly = True
            J0145.ReadOnly = True
            J0146.ReadOnly = True
            J0151.ReadOnly = True
            J0152.ReadOnly = True
            J0153.ReadOnly = True
            J0154.ReadOnly = True
            J0155.ReadOnly = True
            J0156.ReadOnly = True
            J0211.ReadOnly = True
            J0212.ReadOnly = True
            J0213.ReadOnly = True
            J0214.ReadOnly = True
            J0215.ReadOnly = True
            J0216.ReadOnly = True
            J0221.ReadOnly = True
            J0222.ReadOnly = True
            J0223.ReadOnly = True
            J0224.ReadOnly = True
            J0225.ReadOnly = True
            J0226.ReadOnly = True
            J0231.ReadOnly = True
            J0232.ReadOnly = True
            J0233.ReadOnly = True
            J0234.ReadOnly = True
            J0235.ReadOnly = True
            J0236.ReadOnly = True
            J0241.ReadOnly = True
            J0242.ReadOnly = True
            J0243.ReadOnly = True
            J0244.ReadOnly = True
            J0245.ReadOnly = True
            J0246.ReadOnly = True
            J0251.ReadOnly = True
            J0252.ReadOnly = True
            J0253.ReadOnly = True
            J0254.ReadOnly = True
            J0255.ReadOnly = True
            J0256.ReadOnly = True
            J0311.ReadOnly = True
            J0312.ReadOnly = True
            J0313.ReadOnly = True
            J0314.ReadOnly = True
            J0315.ReadOnly = True
            J0316.ReadOnly = True
            J0321.ReadOnly = True
            J0322.ReadOnly = True
            J0323.ReadOnly = True
            J0324.ReadOnly = True
            J0325.ReadOnly = True
            J0326.ReadOnly = True
            J0331.ReadOnly = True
            J0332.ReadOnly = True
            J0333.ReadOnly = True
            J0334.ReadOnly = True
            J0335.ReadOnly = True
            J0336.ReadOnly = True
            J0341.ReadOnly = True
            J0342.ReadOnly = True
            J0343.ReadOnly = True
            J0344.ReadOnly = True
            J0345.ReadOnly = True
            J0346.ReadOnly = True
            J0351.ReadOnly = True
            J0352.ReadOnly = True
            J0353.ReadOnly = True
            J0354.ReadOnly = True
            J0355.ReadOnly = True
            J0356.ReadOnly = True
            J0411.ReadOnly = True
            J0412.ReadOnly = True
            J0413.ReadOnly = True
            J0414.ReadOnly = True
            J0415.ReadOnly = True
            J0416.ReadOnly = True
            J0421.ReadOnly = True
            J0422.ReadOnly = True
            J0423.ReadOnly = True
            J0424.ReadOnly = True
            J0425.ReadOnly = True
            J0426.ReadOnly = True
            J0431.ReadOnly = True
            J0432.ReadOnly = True
            J0433.ReadOnly = True
            J0434.ReadOnly = True
            J0435.ReadOnly = True
            J0436.ReadOnly = True
            J0441.ReadOnly = True
            J0442.ReadOnly = True
            J0443.ReadOnly = True
            J0444.ReadOnly = True
            J0445.ReadOnly = True
            J0446.ReadOnly = True
            J0451.ReadOnly = True
            J0452.ReadOnly = True
            J0453.ReadOnly = True
            J0454.ReadOnly = True
            J0455.ReadOnly = True
            J0456.ReadOnly = True
            J0511.ReadOnly = True
            J0512.ReadOnly = True
            J0513.ReadOnly = True
            J0514.ReadOnly = True
            J0515.ReadOnly = True
            J0516.ReadOnly = True
            J0521.ReadOnly = True
            J0522.ReadOnly = True
            J0523.ReadOnly = True
            J0524.ReadOnly = True
            J0525.ReadOnly = True
            J0526.ReadOnly = True
            J0531.ReadOnly = True
            J0532.ReadOnly = True
            J0533.ReadOnly = True
            J0534.ReadOnly = True
            J0535.ReadOnly = True
            J0536.ReadOnly = True
            J0541.ReadOnly = True
            J0542.ReadOnly = True
            J0543.ReadOnly = True
            J0544.ReadOnly = True
            J0545.ReadOnly = True
            J0546.ReadOnly = True
            J0551.ReadOnly = True
            J0552.ReadOnly = True
            J0553.ReadOnly = True
            J0554.ReadOnly = True
            J0555.ReadOnly = True
            J0556.ReadOnly = True

            ' Each text box, the read-only grid cells included, selects its whole content when it
            ' gets focus, so a click or Tab highlights the value.
            Text001.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0113.Attributes.Add("onfocus", "this.select();")
            J0114.Attributes.Add("onfocus", "this.select();")
            J0115.Attributes.Add("onfocus", "this.select();")
            J0116.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0123.Attributes.Add("onfocus", "this.select();")
            J0124.Attributes.Add("onfocus", "this.select();")
            J0125.Attributes.Add("onfocus", "this.select();")
            J0126.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0134.Attributes.Add("onfocus", "this.select();")
            J0135.Attributes.Add("onfocus", "this.select();")
            J0136.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0143.Attributes.Add("onfocus", "this.select();")
            J0144.Attributes.Add("onfocus", "this.select();")
            J0145.Attributes.Add("onfocus", "this.select();")
            J0146.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")
            J0153.Attributes.Add("onfocus", "this.select();")
            J0154.Attributes.Add("onfocus", "this.select();")
            J0155.Attributes.Add("onfocus", "this.select();")
            J0156.Attributes.Add("onfocus", "this.select();")
            J0211.Attributes.Add("onfocus", "this.select();")
            J0212.Attributes.Add("onfocus", "this.select();")
            J0213.Attributes.Add("onfocus", "this.select();")
            J0214.Attributes.Add("onfocus", "this.select();")
            J0215.Attributes.Add("onfocus", "this.select();")
            J0216.Attributes.Add("onfocus", "this.select();")
            J0221.Attributes.Add("onfocus", "this.select();")
            J0222.Attributes.Add("onfocus", "this.select();")
            J0223.Attributes.Add("onfocus", "this.select();")
            J0224.Attributes.Add("onfocus", "this.select();")
            J0225.Attributes.Add("onfocus", "this.select();")
            J0226.Attributes.Add("onfocus", "this.select();")
            J0231.Attributes.Add("onfocus", "this.select();")
            J0232.Attributes.Add("onfocus", "this.select();")
            J0233.Attributes.Add("onfocus", "this.select();")
            J0234.Attributes.Add("onfocus", "this.select();")
            J0235.Attributes.Add("onfocus", "this.select();")
            J0236.Attributes.Add("onfocus", "this.select();")
            J0241.Attributes.Add("onfocus", "this.select();")
            J0242.Attributes.Add("onfocus", "this.select();")
            J0243.Attributes.Add("onfocus", "this.select();")
            J0244.Attributes.Add("onfocus", "this.select();")
            J0245.Attributes.Add("onfocus", "this.select();")
            J0246.Attributes.Add("onfocus", "this.select();")
            J0251.Attributes.Add("onfocus", "this.select();")
            J0252.Attributes.Add("onfocus", "this.select();")
            J0253.Attributes.Add("onfocus", "this.select();")
            J0254.Attributes.Add("onfocus", "this.select();")
            J0255.Attributes.Add("onfocus", "this.select();")
            J0256.Attributes.Add("onfocus", "this.select();")
            J0311.Attributes.Add("onfocus", "this.select();")
            J0312.Attributes.Add("onfocus", "this.select();")
            J0313.Attributes.Add("onfocus", "this.select();")
            J0314.Attributes.Add("onfocus", "this.select();")
            J0315.Attributes.Add("onfocus", "this.select();")
            J0316.Attributes.Add("onfocus", "this.select();")
            J0321.Attributes.Add("onfocus", "this.select();")
            J0322.Attributes.Add("onfocus", "this.select();")
            J0323.Attributes.Add("onfocus", "this.select();")
            J0324.Attributes.Add("onfocus", "this.select();")
            J0325.Attributes.Add("onfocus", "this.select();")
            J0326.Attributes.Add("onfocus", "this.select();")
            J0331.Attributes.Add("onfocus", "this.select();")
            J0332.Attributes.Add("onfocus", "this.select();")
            J0333.Attributes.Add("onfocus", "this.select();")
            J0334.Attributes.Add("onfocus", "this.select();")
            J0335.Attributes.Add("onfocus", "this.select();")
            J0336.Attributes.Add("onfocus", "this.select();")
            J0341.Attributes.Add("onfocus", "this.select();")
            J0342.Attributes.Add("onfocus", "this.select();")
            J0343.Attributes.Add("onfocus", "this.select();")
            J0344.Attributes.Add("onfocus", "this.select();")
            J0345.Attributes.Add("onfocus", "this.select();")
            J0346.Attributes.Add("onfocus", "this.select();")
            J0351.Attributes.Add("onfocus", "this.select();")
            J0352.Attributes.Add("onfocus", "this.select();")
            J0353.Attributes.Add("onfocus", "this.select();")
            J0354.Attributes.Add("onfocus", "this.select();")
            J0355.Attributes.Add("onfocus", "this.select();")
            J0356.Attributes.Add("onfocus", "this.select();")
            J0411.Attributes.Add("onfocus", "this.select();")
            J0412.Attributes.Add("onfocus", "this.select();")
            J0413.Attributes.Add("onfocus", "this.select();")
            J0414.Attributes.Add("onfocus", "this.select();")
            J0415.Attributes.Add("onfocus", "this.select();")
            J0416.Attributes.Add("onfocus", "this.select();")
            J0421.Attributes.Add("onfocus", "this.select();")
            J0422.Attributes.Add("onfocus", "this.select();")
            J0423.Attributes.Add("onfocus", "this.select();")
            J0424.Attributes.Add("onfocus", "this.select();")
            J0425.Attributes.Add("onfocus", "this.select();")
            J0426.Attributes.Add("onfocus", "this.select();")
            J0431.Attributes.Add("onfocus", "this.select();")
            J0432.Attributes.Add("onfocus", "this.select();")
            J0433.Attributes.Add("onfocus", "this.select();")
            J0434.Attributes.Add("onfocus", "this.select();")
            J0435.Attributes.Add("onfocus", "this.select();")
            J0436.Attributes.Add("onfocus", "this.select();")
            ' Text003 sits between the J043x and J044x cells in this list. That does not affect
            ' the order of the focus search below, which walks the control tree instead.
            Text003.Attributes.Add("onfocus", "this.select();")
            J0441.Attributes.Add("onfocus", "this.select();")
            J0442.Attributes.Add("onfocus", "this.select();")
            J0443.Attributes.Add("onfocus", "this.select();")
            J0444.Attributes.Add("onfocus", "this.select();")
            J0445.Attributes.Add("onfocus", "this.select();")
            J0446.Attributes.Add("onfocus", "this.select();")
            J0451.Attributes.Add("onfocus", "this.select();")
            J0452.Attributes.Add("onfocus", "this.select();")
            J0453.Attributes.Add("onfocus", "this.select();")
            J0454.Attributes.Add("onfocus", "this.select();")
            J0455.Attributes.Add("onfocus", "this.select();")
            J0456.Attributes.Add("onfocus", "this.select();")
            J0511.Attributes.Add("onfocus", "this.select();")
            J0512.Attributes.Add("onfocus", "this.select();")
            J0513.Attributes.Add("onfocus", "this.select();")
            J0514.Attributes.Add("onfocus", "this.select();")
            J0515.Attributes.Add("onfocus", "this.select();")
            J0516.Attributes.Add("onfocus", "this.select();")
            J0521.Attributes.Add("onfocus", "this.select();")
            J0522.Attributes.Add("onfocus", "this.select();")
            J0523.Attributes.Add("onfocus", "this.select();")
            J0524.Attributes.Add("onfocus", "this.select();")
            J0525.Attributes.Add("onfocus", "this.select();")
            J0526.Attributes.Add("onfocus", "this.select();")
            J0531.Attributes.Add("onfocus", "this.select();")
            J0532.Attributes.Add("onfocus", "this.select();")
            J0533.Attributes.Add("onfocus", "this.select();")
            J0534.Attributes.Add("onfocus", "this.select();")
            J0535.Attributes.Add("onfocus", "this.select();")
            J0536.Attributes.Add("onfocus", "this.select();")
            J0541.Attributes.Add("onfocus", "this.select();")
            J0542.Attributes.Add("onfocus", "this.select();")
            J0543.Attributes.Add("onfocus", "this.select();")
            J0544.Attributes.Add("onfocus", "this.select();")
            J0545.Attributes.Add("onfocus", "this.select();")
            J0546.Attributes.Add("onfocus", "this.select();")
            J0551.Attributes.Add("onfocus", "this.select();")
            J0552.Attributes.Add("onfocus", "this.select();")
            J0553.Attributes.Add("onfocus", "this.select();")
            J0554.Attributes.Add("onfocus", "this.select();")
            J0555.Attributes.Add("onfocus", "this.select();")
            J0556.Attributes.Add("onfocus", "this.select();")
            Text002.Attributes.Add("onfocus", "this.select();")
            ' The fiscal year date is passed as an eight-digit yyyyMMdd string, and the same
            ' string feeds the heading text on the next line.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' Setting Visible to False again after filling the text keeps the label hidden
            ' whatever it holds.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額算出表（従来分）"
            '2017/07/07 CHG 【KR-000019-A】国日特対応（見出し・フォーマット）

            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The zero-padded TCD text is put directly into the condition, so code 1 gives "TCD =
            ' 01". The fourth argument is passed as an empty string.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name is looked up by both the three-digit insurer code and the two-digit
            ' prefecture code, e.g. "HCD = 005 and TCD = 01".
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' This is the overload that opens and closes its own connection and reports errors
            ' with JMsgBox. Its Boolean result is ignored here, so a failed read still leaves the
            ' page rendered with whatever Gamen_Set did not fill.
            Call Data_Set()

            ' The variables are declared As Object, so Visible, ReadOnly and Focus are resolved by
            ' late binding at run time. They are only touched once the type check has confirmed a
            ' TextBox.
            Dim ctl1 As Object
            Dim ctl2 As Object
            ' Only the page's top-level controls and their direct children are examined. A text
            ' box nested one level deeper, for example inside a panel within the form, is never
            ' reached.
            For Each ctl1 In Me.Page.Controls
                For Each ctl2 In ctl1.Controls
                    ' The comparison is on the full type name, so a control of a class derived
                    ' from TextBox does not match.
                    If ctl2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' And evaluates both sides, which works here because a TextBox has both
                        ' Visible and ReadOnly.
                        If ctl2.Visible = True And ctl2.ReadOnly = False Then
                            ctl2.Focus()
                            ' Exit For leaves only the inner loop, so the outer loop moves on to
                            ' the next top-level control and can call Focus again on a text box
                            ' there.
                            Exit For
                        End If
                    End If
                Next
            Next

        End If
    End Sub
    'データセット(画面表示用データ取得)
    'Sql_Select_Set
    'Gamen_Set
    Private Function Data_Set() As Boolean

        ' dr starts as Nothing so the Finally block can tell whether a reader was ever created,
        ' for example when Connect throws.
        Dim dr As OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim db As New OdbcDbIf
        Dim rtn As Boolean = False

        '表示用データ抽出のＳＱＬ文作成
        sSql = Sql_Select_Set()

        ' This overload owns its connection: it connects, reads and disconnects within one call,
        ' and no transaction is shared with Data_Update.
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1) 'ODBCデータソースへ接続
            dr = db.ExecuteSql2(sSql, -1)

            ' Only the first row is read and passed to Gamen_Set. With no rows, the screen keeps
            ' the values set in Page_Load, and the call still counts as a success.
            If dr.HasRows Then
                dr.Read()
                Call Gamen_Set(dr)      '画面へのセットアップ
            End If
            ' rtn becomes True only when no exception occurred. An exception leaves it False after
            ' JMsgBox has been called, and nothing is rethrown.
            rtn = True

        Catch ex As Exception
            '--------------------------------------------------------------------------------
            ' 例外が発生した時の処理
            '--------------------------------------------------------------------------------
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' The Finally block disposes the reader before disconnecting and runs on both the
            ' success and the failure paths.
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try

        ' False here means an exception was caught and shown. An empty result still returns True.
        Return rtn

    End Function
    ''' <summary>
    ''' The caller opens and closes db. Unlike the overload above, this version never connects or
    ''' disconnects, and it logs and rethrows instead of showing a message.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim rtn As Boolean = False
        ' msg holds the running method's name, "Data_Set", and becomes the method field of the
        ' error log line.
        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '表示用データ抽出のＳＱＬ文作成
        sSql = Sql_Select_Set()

        ' The reader is disposed in both the success and catch paths, because there is no Finally
        ' block here.
        Try
            'SQL実行
            dr = db.ExecuteSql2(sSql, -1)

            'データを読み込んで、画面にセット
            If dr.HasRows Then
                dr.Read()
                Call Gamen_Set(dr)      '画面へのセットアップ
            End If

            ' The reader is released before returning so the caller's db can run its next
            ' statement on the same connection.
            dr.Dispose() 'Readerの開放

            rtn = True

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            '--------------------------------------------------------------------------------
            ' 例外が発生した時の処理
            '--------------------------------------------------------------------------------
            Dim strUserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            ' The log line combines client address, browser name and version, guserid, the page
            ' name, the method name and the exception's source and message. This order follows the
            ' placeholders in cm.ErrorLogMessageFormat.
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                                           strUserHostAddress, strBrowser, guserid, "J090111画", msg, ex.Source, ex.Message))
            Throw ex
        End Try

        Return rtn

    End Function
    '更新関連処理------------------------------------------------------------------
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        '更新

        Dim sSql As String = ""
        ' As in Data_Set(db), rtn is only returned after the update succeeds. Any failure reaches
        ' the caller as an exception, never as False.
        Dim rtn As Boolean = False
        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新日時取得
        Dim dateTimeNow As System.DateTime = System.DateTime.Now
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters, and the milliseconds are padded to 3 digits.
        ' Cutting to 20 keeps only their first digit: 45 ms and 4 ms end in "0", 400 ms in
        ' "4". That digit is the tenths of a second.
        gupdchk(0) = dateTimeNow.ToString("yyyy/MM/dd HH:mm:ss") & dateTimeNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' The statement is built from Sql_Update_Set_01, which runs after gupdchk(0) has been
        ' stamped above.
        Try
            '更新用sql文作成
            '000Ｖ 排他チェックをしないようにする
            sSql = Sql_Update_Set_01()

            'SQL実行
            If db.ExecuteSql5(sSql, -1) = 0 Then
                ' ExecuteSql5 returning 0 is turned into this exception. It is caught by the
                ' handler below, logged with the same format as other errors and then rethrown
                ' with this message, which tells the user another user has processed the data.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新チェック用
            gupdchk(1) = gupdchk(0)
            ' After a successful update both elements hold the new stamp, and the array goes back
            ' into the session. That way the next request's Page_Load restores it with gupdchk(1)
            ' equal to the value just written.
            Session("UpdChk") = gupdchk

            rtn = True

        Catch ex As Exception
            '--------------------------------------------------------------------------------
            ' 例外が発生した時の処理
            '--------------------------------------------------------------------------------
            Dim strUserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                                           strUserHostAddress, strBrowser, guserid, "J090111画", msg, ex.Source, ex.Message))

            ' The rethrow leaves the decision on rollback or retry to the caller that owns db.
            ' Nothing is stored to the session on this path, so gupdchk(1) keeps its previous
            ' value.
            Throw ex

        End Try

        ' This line is reached only when ExecuteSql5 affected at least one row, so it always
        ' returns True.
        Return rtn

    End Function


End Class
