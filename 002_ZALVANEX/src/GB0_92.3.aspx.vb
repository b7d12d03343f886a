' Runs an ASP.NET data-entry page for one record, keyed by the session parameters for the year,
' month, area, insurer and input type. On first load, Page_Load copies those parameters into page
' fields and builds a check key. It then sets the layout, read-only cells and focus behaviour and
' calls Data_Set. Data_Set selects the record and, when none exists, has Data_Insert create it
' inside a transaction before selecting again. Data_Update writes a fresh timestamp into the
' gupdchk array and requires both update statements to change rows, which stops a concurrent edit
' by another session.
Imports System.Data.Odbc
Partial Public Class GB0画92
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request. The parameter copy and the gchkkey and gupdchk setup happen on
    ''' postbacks too, while the layout setup and the database read happen only on the first load.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing Param entry means the session has expired or never logged in.
        ' Response.Redirect with one argument ends the current response, so the lines below never
        ' run with pm unset.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Webユーザの有効チェック
            pm = Session("Param")
        End If

        ' Every request refreshes these page fields from pm. The other methods here, and the SQL
        ' builders they call, read the fields rather than the session.
        guserid = pm.guserid                               'ユーザーＩＤ取得

        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ       ' パラメーター都道府県を取得
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ               ' パラメーター保険者を取得
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                            ' パラメーター年月を取得
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                               ' パラメーター年度を取得
        gdiv = pm.gdiv                                 ' パラメーター入力タイプを取得
        gmenu = pm.gmenu                               ' パラメーター入力元画面を取得
        gikbn1 = pm.gikbn1                             ' 医療法施行規則
        gikbn2 = pm.gikbn2                             ' 個人医療機関
        gikbn3 = pm.gikbn3                             ' 組合せより
        gskbn1 = pm.gskbn1                             ' 34,65,75,85,86
        gskbn2 = pm.gskbn2                             ' 後発医薬品
        gskbn3 = pm.gskbn3                             ' 歯科用

        ' Builds a fixed-width key with no separators. gﾈﾝﾄﾞ supplies 4 characters and gﾈﾝｹﾞﾂ
        ' supplies 6. The padded codes add 2, 3 and 2 more, for 17 in total. For example, area 5,
        ' insurer 12 and type 1 contribute "05", "012" and "01", so the key never changes length.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Restores the timestamp array written by Data_Update after its last successful commit.
        ' Without this, a postback would compare against an empty stamp.
        If Not Session("UpdChk") Is Nothing Then  '更新チェック用
            gupdchk = Session("UpdChk")
        End If

        ' The layout, values and focus are set only on the first request. Later postbacks keep
        ' them through view state, so entered values are not reloaded over.
        If IsPostBack = False Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            転記ボタン.OnClientClick = "return confirm('「水色項目」のデータ転記を行います。よろしいですか？');"
            ' When the record is locked, the page hides the register, check and transfer actions.
            ' The back button's confirm prompt is also cleared, because leaving then loses no
            ' input.
            If pm.gLock = 1 Then                              ' ロックが掛かっている
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                転記ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式２（国保組合）", "様式８（国保組合）")  'H24.4.11 コメント：多分補完万全を国保と同じ扱いに
            ' NENDO, TUKI and 前月 stay hidden but still carry date text set below, so they remain
            ' on the page for client or postback use.
            NENDO.Visible = False
            TUKI.Visible = False
            集計表.Text = "集計表"
            前月.Visible = False
            '非表示項目設定
            B23.ReadOnly = True
            ' These cells are still shown, but the user cannot type into them.
            B30.ReadOnly = True
            B40.ReadOnly = True
            B41.ReadOnly = True
            B42.ReadOnly = True
            B43.ReadOnly = True
            B74.ReadOnly = True
            B80.ReadOnly = True
            B85.ReadOnly = True
            B95.ReadOnly = True
            B100.ReadOnly = True
            B106.ReadOnly = True
            B108.ReadOnly = True
            B109.ReadOnly = True
            B110.ReadOnly = True
            B111.ReadOnly = True
            B112.ReadOnly = True
            B113.ReadOnly = True
            B118.ReadOnly = True
            B123.ReadOnly = True
            B128.ReadOnly = True
            B133.ReadOnly = True
            B138.ReadOnly = True
            B143.ReadOnly = True
            B163.ReadOnly = True
            B182.ReadOnly = True
            B190.ReadOnly = True
            B195.ReadOnly = True
            B226.ReadOnly = True
            B229.ReadOnly = True
            B244.ReadOnly = True
            B235.ReadOnly = True
            B241.ReadOnly = True
            B250.ReadOnly = True
            B253.ReadOnly = True
            B256.ReadOnly = True
            B257.ReadOnly = True
            B258.ReadOnly = True
            B260.ReadOnly = True
            B282.ReadOnly = True
            B285.ReadOnly = True
            B288.ReadOnly = True
            B299.ReadOnly = True
            B330.ReadOnly = True
            B316.ReadOnly = True
            B332.ReadOnly = True
            B481.ReadOnly = True
            B487.ReadOnly = True
            B492.ReadOnly = True
            B498.ReadOnly = True
            B500.ReadOnly = True
            B505.ReadOnly = True
            B536.ReadOnly = True
            B539.ReadOnly = True
            B率1.ReadOnly = True
            B率2.ReadOnly = True
            B率3.ReadOnly = True
            エラー数.ReadOnly = True
            エラー数.Visible = False
            エラー表示.ReadOnly = True
            エラー表示.Visible = False

            ' Insurer numbers from 1 through 887 use form 2. That chooses the form name, the YB
            ' labels and which block is shown. In that case the 集計表 block is hidden. Any other
            ' number, including 0, hides the rate cells and the YB7 to YB9 fields instead.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                集計表.Visible = False
            Else
                B率1.Visible = False
                B率2.Visible = False
                B率3.Visible = False
                YB7_1.Visible = False
                YB7_2.Visible = False
                YB8_1.Visible = False
                YB8_2.Visible = False
                YB9_1.Visible = False
            End If

            エラー表示.Visible = False

            様式名.Attributes.Add("onfocus", "this.select();")
            ' Selecting a cell's whole text on focus lets a typed value replace the old one rather
            ' than append to it. Read-only cells get the handler too.
            NENDO.Attributes.Add("onfocus", "this.select();")
            TUKI.Attributes.Add("onfocus", "this.select();")
            集計表.Attributes.Add("onfocus", "this.select();")
            年月.Attributes.Add("onfocus", "this.select();")
            前月.Attributes.Add("onfocus", "this.select();")
            B23.Attributes.Add("onfocus", "this.select();")
            B24.Attributes.Add("onfocus", "this.select();")
            B25.Attributes.Add("onfocus", "this.select();")
            B28.Attributes.Add("onfocus", "this.select();")
            B30.Attributes.Add("onfocus", "this.select();")
            B36.Attributes.Add("onfocus", "this.select();")
            B37.Attributes.Add("onfocus", "this.select();")
            B38.Attributes.Add("onfocus", "this.select();")
            B39.Attributes.Add("onfocus", "this.select();")
            B40.Attributes.Add("onfocus", "this.select();")
            B41.Attributes.Add("onfocus", "this.select();")
            B42.Attributes.Add("onfocus", "this.select();")
            B43.Attributes.Add("onfocus", "this.select();")
            B44.Attributes.Add("onfocus", "this.select();")
            B71.Attributes.Add("onfocus", "this.select();")
            B72.Attributes.Add("onfocus", "this.select();")
            B73.Attributes.Add("onfocus", "this.select();")
            B74.Attributes.Add("onfocus", "this.select();")
            B75.Attributes.Add("onfocus", "this.select();")
            B77.Attributes.Add("onfocus", "this.select();")
            B78.Attributes.Add("onfocus", "this.select();")
            B79.Attributes.Add("onfocus", "this.select();")
            B80.Attributes.Add("onfocus", "this.select();")
            B84.Attributes.Add("onfocus", "this.select();")
            B85.Attributes.Add("onfocus", "this.select();")
            B90.Attributes.Add("onfocus", "this.select();")
            B91.Attributes.Add("onfocus", "this.select();")
            B92.Attributes.Add("onfocus", "this.select();")
            B93.Attributes.Add("onfocus", "this.select();")
            B94.Attributes.Add("onfocus", "this.select();")
            B95.Attributes.Add("onfocus", "this.select();")
            B96.Attributes.Add("onfocus", "this.select();")
            B97.Attributes.Add("onfocus", "this.select();")
            B98.Attributes.Add("onfocus", "this.select();")
            B99.Attributes.Add("onfocus", "this.select();")
            B100.Attributes.Add("onfocus", "this.select();")
            B101.Attributes.Add("onfocus", "this.select();")
            B102.Attributes.Add("onfocus", "this.select();")
            B103.Attributes.Add("onfocus", "this.select();")
            B104.Attributes.Add("onfocus", "this.select();")
            B105.Attributes.Add("onfocus", "this.select();")
            B106.Attributes.Add("onfocus", "this.select();")
            B107.Attributes.Add("onfocus", "this.select();")
            B108.Attributes.Add("onfocus", "this.select();")
            B109.Attributes.Add("onfocus", "this.select();")
            B110.Attributes.Add("onfocus", "this.select();")
            B111.Attributes.Add("onfocus", "this.select();")
            B112.Attributes.Add("onfocus", "this.select();")
            B113.Attributes.Add("onfocus", "this.select();")
            B114.Attributes.Add("onfocus", "this.select();")
            B115.Attributes.Add("onfocus", "this.select();")
            B116.Attributes.Add("onfocus", "this.select();")
            B117.Attributes.Add("onfocus", "this.select();")
            B118.Attributes.Add("onfocus", "this.select();")
            B119.Attributes.Add("onfocus", "this.select();")
            B120.Attributes.Add("onfocus", "this.select();")
            B121.Attributes.Add("onfocus", "this.select();")
            B122.Attributes.Add("onfocus", "this.select();")
            B123.Attributes.Add("onfocus", "this.select();")
            B124.Attributes.Add("onfocus", "this.select();")
            B125.Attributes.Add("onfocus", "this.select();")
            B126.Attributes.Add("onfocus", "this.select();")
            B127.Attributes.Add("onfocus", "this.select();")
            B128.Attributes.Add("onfocus", "this.select();")
            B129.Attributes.Add("onfocus", "this.select();")
            B130.Attributes.Add("onfocus", "this.select();")
            B131.Attributes.Add("onfocus", "this.select();")
            B132.Attributes.Add("onfocus", "this.select();")
            B133.Attributes.Add("onfocus", "this.select();")
            B134.Attributes.Add("onfocus", "this.select();")
            B135.Attributes.Add("onfocus", "this.select();")
            B136.Attributes.Add("onfocus", "this.select();")
            B137.Attributes.Add("onfocus", "this.select();")
            B138.Attributes.Add("onfocus", "this.select();")
            B139.Attributes.Add("onfocus", "this.select();")
            B140.Attributes.Add("onfocus", "this.select();")
            B141.Attributes.Add("onfocus", "this.select();")
            B142.Attributes.Add("onfocus", "this.select();")
            B143.Attributes.Add("onfocus", "this.select();")
            B152.Attributes.Add("onfocus", "this.select();")
            B154.Attributes.Add("onfocus", "this.select();")
            B159.Attributes.Add("onfocus", "this.select();")
            B160.Attributes.Add("onfocus", "this.select();")
            B161.Attributes.Add("onfocus", "this.select();")
            B162.Attributes.Add("onfocus", "this.select();")
            B163.Attributes.Add("onfocus", "this.select();")
            B174.Attributes.Add("onfocus", "this.select();")
            B175.Attributes.Add("onfocus", "this.select();")
            B179.Attributes.Add("onfocus", "this.select();")
            B180.Attributes.Add("onfocus", "this.select();")
            B181.Attributes.Add("onfocus", "this.select();")
            B182.Attributes.Add("onfocus", "this.select();")
            B185.Attributes.Add("onfocus", "this.select();")
            B186.Attributes.Add("onfocus", "this.select();")
            B190.Attributes.Add("onfocus", "this.select();")
            B191.Attributes.Add("onfocus", "this.select();")
            B192.Attributes.Add("onfocus", "this.select();")
            B195.Attributes.Add("onfocus", "this.select();")
            B200.Attributes.Add("onfocus", "this.select();")
            B201.Attributes.Add("onfocus", "this.select();")
            B205.Attributes.Add("onfocus", "this.select();")
            B207.Attributes.Add("onfocus", "this.select();")
            B215.Attributes.Add("onfocus", "this.select();")
            B217.Attributes.Add("onfocus", "this.select();")
            B220.Attributes.Add("onfocus", "this.select();")
            B222.Attributes.Add("onfocus", "this.select();")
            B223.Attributes.Add("onfocus", "this.select();")
            B224.Attributes.Add("onfocus", "this.select();")
            B226.Attributes.Add("onfocus", "this.select();")
            B228.Attributes.Add("onfocus", "this.select();")
            B229.Attributes.Add("onfocus", "this.select();")
            B231.Attributes.Add("onfocus", "this.select();")
            B235.Attributes.Add("onfocus", "this.select();")
            B236.Attributes.Add("onfocus", "this.select();")
            B237.Attributes.Add("onfocus", "this.select();")
            B241.Attributes.Add("onfocus", "this.select();")
            B243.Attributes.Add("onfocus", "this.select();")
            B244.Attributes.Add("onfocus", "this.select();")
            B246.Attributes.Add("onfocus", "this.select();")
            B248.Attributes.Add("onfocus", "this.select();")
            B249.Attributes.Add("onfocus", "this.select();")
            B250.Attributes.Add("onfocus", "this.select();")
            B251.Attributes.Add("onfocus", "this.select();")
            B252.Attributes.Add("onfocus", "this.select();")
            B253.Attributes.Add("onfocus", "this.select();")
            B254.Attributes.Add("onfocus", "this.select();")
            B255.Attributes.Add("onfocus", "this.select();")
            B256.Attributes.Add("onfocus", "this.select();")
            B257.Attributes.Add("onfocus", "this.select();")
            B258.Attributes.Add("onfocus", "this.select();")
            B259.Attributes.Add("onfocus", "this.select();")
            B260.Attributes.Add("onfocus", "this.select();")
            B278.Attributes.Add("onfocus", "this.select();")
            B279.Attributes.Add("onfocus", "this.select();")
            B280.Attributes.Add("onfocus", "this.select();")
            B281.Attributes.Add("onfocus", "this.select();")
            B282.Attributes.Add("onfocus", "this.select();")
            B283.Attributes.Add("onfocus", "this.select();")
            B284.Attributes.Add("onfocus", "this.select();")
            B285.Attributes.Add("onfocus", "this.select();")
            B286.Attributes.Add("onfocus", "this.select();")
            B287.Attributes.Add("onfocus", "this.select();")
            B288.Attributes.Add("onfocus", "this.select();")
            B299.Attributes.Add("onfocus", "this.select();")
            B316.Attributes.Add("onfocus", "this.select();")
            B328.Attributes.Add("onfocus", "this.select();")
            B329.Attributes.Add("onfocus", "this.select();")
            B330.Attributes.Add("onfocus", "this.select();")
            B331.Attributes.Add("onfocus", "this.select();")
            B332.Attributes.Add("onfocus", "this.select();")
            B333.Attributes.Add("onfocus", "this.select();")
            B334.Attributes.Add("onfocus", "this.select();")
            B479.Attributes.Add("onfocus", "this.select();")
            B480.Attributes.Add("onfocus", "this.select();")
            B481.Attributes.Add("onfocus", "this.select();")
            B487.Attributes.Add("onfocus", "this.select();")
            B491.Attributes.Add("onfocus", "this.select();")
            B492.Attributes.Add("onfocus", "this.select();")
            B494.Attributes.Add("onfocus", "this.select();")
            B495.Attributes.Add("onfocus", "this.select();")
            B496.Attributes.Add("onfocus", "this.select();")
            B497.Attributes.Add("onfocus", "this.select();")
            B498.Attributes.Add("onfocus", "this.select();")
            B499.Attributes.Add("onfocus", "this.select();")
            B500.Attributes.Add("onfocus", "this.select();")
            B501.Attributes.Add("onfocus", "this.select();")
            B502.Attributes.Add("onfocus", "this.select();")
            B503.Attributes.Add("onfocus", "this.select();")
            B504.Attributes.Add("onfocus", "this.select();")
            B505.Attributes.Add("onfocus", "this.select();")
            B506.Attributes.Add("onfocus", "this.select();")
            B507.Attributes.Add("onfocus", "this.select();")
            B534.Attributes.Add("onfocus", "this.select();")
            B535.Attributes.Add("onfocus", "this.select();")
            B536.Attributes.Add("onfocus", "this.select();")
            B537.Attributes.Add("onfocus", "this.select();")
            B538.Attributes.Add("onfocus", "this.select();")
            B539.Attributes.Add("onfocus", "this.select();")
            YB7_1.Attributes.Add("onfocus", "this.select();")
            YB7_2.Attributes.Add("onfocus", "this.select();")
            YB8_1.Attributes.Add("onfocus", "this.select();")
            YB8_2.Attributes.Add("onfocus", "this.select();")
            YB9_1.Attributes.Add("onfocus", "this.select();")
            B率1.Attributes.Add("onfocus", "this.select();")
            B率2.Attributes.Add("onfocus", "this.select();")
            B率3.Attributes.Add("onfocus", "this.select();")
            備考01.Attributes.Add("onfocus", "this.select();")
            備考02.Attributes.Add("onfocus", "this.select();")
            備考03.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")
            エラー表示.Attributes.Add("onfocus", "this.select();")
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")

            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月")
            ' The codes are zero-padded to 2 and 3 digits for display. The same padded text is
            ' then placed straight into the condition strings on the next two lines.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' The hidden fields hold the fiscal year, the month and the month before it as
            ' yyyy/MM/dd text. For example, a month field in March gives February in 前月.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")
            前月.Text = gﾈﾝｹﾞﾂ.AddMonths(-1).ToString("yyyy/MM/dd")

            番1.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB7-1", "")
            番2.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB7-2", "")
            番3.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB8-1", "")
            番4.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB8-2", "")
            番5.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB9-1", "")

            ' Runs after all layout and default texts are set, so values loaded from the database
            ' are applied last. Its Boolean result is not checked here.
            Call Data_Set()

            ' Declared as Object, so GetType, Visible, ReadOnly and Focus are resolved late at run
            ' time.
            Dim ctl As Object
            Dim txtBox As Object
            ' Searches only two levels: the page's direct controls and their children. A TextBox
            ' nested deeper is never a candidate.
            For Each ctl In Page.Controls
                For Each txtBox In ctl.Controls
                    ' The comparison uses the exact type name, so a control derived from TextBox
                    ' does not match.
                    If txtBox.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If txtBox.Visible = True And txtBox.ReadOnly = False Then
                            txtBox.Focus()
                            ' Exit For leaves only the inner loop. The outer loop still moves on
                            ' to the next top-level control, which can call Focus on another box.
                            Exit For
                        End If
                    End If
                Next

            Next

        End If
    End Sub
    ''' <summary>
    ''' Returns True when the select, and any insert and re-select, ran without an exception. Any
    ''' failure is reported through JMsgBox and leaves the result False.
    ''' </summary>
    Private Function Data_Set() As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened.
        Dim reader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim dbcls As OdbcDbIf = New OdbcDbIf

        ' Set only after Connect succeeds, so Disconnect is not called for a connection that was
        ' never opened.
        Dim blnCon As Boolean = False

        Data_Set = False
        strSQL = Sql_Select_Set()

        Try
            dbcls.Connect("kokuho", "kokuho", "kokuho", -1)
            blnCon = True
            reader = dbcls.ExecuteSql2(strSQL, -1)
            ' Only the first row is read, so the select is expected to return at most one record
            ' for the key.
            If reader.HasRows Then
                reader.Read()
                Call Gamen_Set(reader)
            Else
                ' The first, empty reader is released before the variable is reused. The Finally
                ' block then disposes only the second reader.
                reader.Dispose()
                ' Data_Insert opens its own connection and commits before returning, so the
                ' re-select on this connection can find the new row. Its False result is not
                ' checked, so the re-select runs either way.
                Call Data_Insert()
                strSQL = Sql_Select_Set()
                reader = dbcls.ExecuteSql2(strSQL, -1)
                ' If the re-select is still empty, nothing is shown, yet Data_Set still returns
                ' True.
                If reader.HasRows Then
                    reader.Read()
                    Call Gamen_Set(reader)
                End If
            End If
            Data_Set = True

        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
            If blnCon Then
                dbcls.Disconnect()
            End If
        End Try


    End Function

    ''' <summary>
    ''' Creates the record in two insert statements that share the prm array. Both run in one
    ''' transaction, so either both rows exist afterwards or neither does.
    ''' </summary>
    Private Function Data_Insert() As Boolean

        Dim strSQL As String = ""
        Dim dbcls As OdbcDbIf = New OdbcDbIf
        Dim blnTra As Boolean = False

        Data_Insert = False
        Dim prm As Object() = Nothing
        ' Sql_Insert_Set_01 fills prm through its ByRef argument before the Try, so an exception
        ' there is not caught by this method.
        strSQL = Sql_Insert_Set_01(prm)  ' @Param -> publicに移行

        Try
            dbcls.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Set before BeginTransaction, so a failure when starting the transaction still leads
            ' to a rollback and a disconnect.
            blnTra = True
            dbcls.BeginTransaction()
            dbcls.ExecuteParam(strSQL, prm)
            dbcls.ExecuteParam(Sql_Insert_Set_02(prm), prm)
            dbcls.CommitTransaction()
            dbcls.Disconnect()

            Data_Insert = True

        Catch ex As Exception
            If blnTra Then
                dbcls.RollbackTransaction()
                dbcls.Disconnect()
            End If

            ' The same fixed message is shown whatever the cause, whether a duplicate key from
            ' another user or a connection error. The method then returns False.
            Call JMsgBox("Data_Insert", "他のユーザが処理しました。メニューに戻ってください。")

        End Try

    End Function

    ''' <summary>
    ''' Saves the screen in two statements inside one transaction. A new timestamp becomes the
    ''' concurrency stamp, and the stamp is saved to the session only after both statements succeed.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim strSQL As String = ""
        Dim dbcls As OdbcDbIf = New OdbcDbIf
        Dim blnTra As Boolean = False

        Data_Update = False
        Dim dtNow As DateTime = DateTime.Now
        ' The 19-character date and time plus 3 millisecond digits make 22 characters. The
        ' substring keeps 20, so only the first millisecond digit survives. For example, 345 ms
        ' adds just "3", giving a tenth-of-a-second stamp.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            dbcls.Connect("kokuho", "kokuho", "kokuho", -1)
            blnTra = True
            dbcls.BeginTransaction()
            Dim prm As Object() = Nothing
            strSQL = Sql_Update_Set_01(prm)
            ' Zero affected rows is treated as a conflict, so the throw sends control to the
            ' rollback in Catch.
            If dbcls.ExecuteParam(strSQL, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' Runs only when the first statement matched. A zero count here also rolls back the
            ' first statement's change.
            strSQL = Sql_Update_Set_02()
            If dbcls.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            dbcls.CommitTransaction()
            ' Disconnect is called only on this success path or after a rollback. If Connect
            ' itself throws, blnTra is still False and nothing is closed.
            dbcls.Disconnect()
            ' Elements 1 and 2 receive the committed stamp only after the commit. After a failure,
            ' they keep the previous values while element 0 already holds the new stamp.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            ' Storing the array lets the next postback restore it at the top of Page_Load, so the
            ' next update is checked against this commit.
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            If blnTra Then
                dbcls.RollbackTransaction()
                dbcls.Disconnect()
            End If

            ' The Catch shows the message of the exception it caught, so a conflict shows the text
            ' thrown above. The method then returns False.
            Call JMsgBox("Data_Updatet", ex.Message)

        End Try

    End Function

End Class
