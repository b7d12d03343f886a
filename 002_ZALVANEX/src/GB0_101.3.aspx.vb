' Drives a Web Forms entry screen for one record identified by the session's fiscal year, month,
' prefecture code, insurer code and division, loading it from an ODBC database and creating it
' when absent. Page_Load copies the session Param_Struct into page fields. On the first request
' only, it also sets up confirm prompts, lock handling, read-only key boxes, visibility that
' depends on whether the insurer code lies in 1 to 887, select-on-focus scripts and header texts,
' then calls Data_Set. Data_Set selects the row and passes it to Gamen_Set; when there is no row,
' it calls Data_Insert to create one in a transaction and selects again. Data_Update writes two
' statements in a transaction and, after commit, stores a timestamp in the gupdchk array kept
' under Session("UpdChk"). Each database method opens and closes its own OdbcDbIf connection and
' reports failures through JMsgBox instead of rethrowing.
Imports System.Data
Imports System.Data.Odbc
Imports System.Web.HttpServerUtility

Partial Public Class GB0画101
    Inherits System.Web.UI.Page

#Region " Webフォーム デザイナーで生成されたコード "

    '----------------------------------------------------------------------
    '    ページロード
    '----------------------------------------------------------------------
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without Param in session the user is sent to the login page with mode=timeout;
        ' Response.Redirect with one argument ends the response, so the copies from pm below are
        ' not reached with a missing value.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These copies run on every request, postbacks included, so the values the rest of the
        ' page uses always come from the current session.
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
        ' Concatenates fixed-width parts: the four-digit year of gﾈﾝﾄﾞ, the six-digit year and
        ' month of gﾈﾝｹﾞﾂ, the prefecture as two digits, the insurer as three and gdiv as two, 17
        ' characters in all; prefecture 7, insurer 5 and gdiv 1 contribute "07", "005" and "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The array is only taken when the session holds one; Data_Update later writes its
        ' elements 0 to 2 and stores it back under the same key.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Everything in this block runs on the first request only; ReadOnly, Visible,
        ' OnClientClick and Attributes on web controls are kept in view state, so postbacks keep
        ' these settings, and Data_Set is not rerun on postbacks.
        If Not IsPostBack Then
            'ボタン初期化
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            転記ボタン.OnClientClick = "return confirm('「水色項目」のデータ転記を行います。よろしいですか？');"

            'ロックのかかってる場合は全部変更不可
            If pm.gLock = 1 Then
                'ボタン表示
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                転記ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '様式名
            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式２（市町村）", "様式８（市町村）")

            ' NENDO and TUKI are hidden yet still receive the fiscal-year and month dates in
            ' yyyy/MM/dd form further down; a control with Visible False is not rendered to the
            ' browser but keeps its Text on the server.
            NENDO.Visible = False
            TUKI.Visible = False

            '集計表
            集計表.Text = "集計表"
            前月.Visible = False

            '19.05.28　キー情報は入力不可（ReadOnlyのみ） 
            B21.ReadOnly = True
            ' A ReadOnly TextBox does not take its Text from posted data on postback, so these
            ' boxes keep the values set on the server even if the browser alters them; the focus
            ' search at the end of Page_Load also passes over them.
            B232.ReadOnly = True
            B187.ReadOnly = True
            B74.ReadOnly = True

            B22.ReadOnly = True
            B234.ReadOnly = True
            B189.ReadOnly = True
            エラー数.ReadOnly = True
            エラー数.Visible = False

            B23.ReadOnly = True
            B235.ReadOnly = True
            B190.ReadOnly = True

            B80.ReadOnly = True
            B81.ReadOnly = True
            B297.ReadOnly = True
            B299.ReadOnly = True

            B83.ReadOnly = True
            B85.ReadOnly = True

            B309.ReadOnly = True
            B300.ReadOnly = True
            B303.ReadOnly = True
            B304.ReadOnly = True

            B312.ReadOnly = True
            B320.ReadOnly = True
            B314.ReadOnly = True
            B321.ReadOnly = True
            B323.ReadOnly = True
            B316.ReadOnly = True

            B226.ReadOnly = True
            B244.ReadOnly = True
            B229.ReadOnly = True

            B256.ReadOnly = True
            B260.ReadOnly = True
            B257.ReadOnly = True

            B40.ReadOnly = True
            B95.ReadOnly = True
            B41.ReadOnly = True
            B42.ReadOnly = True
            B43.ReadOnly = True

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
            B282.ReadOnly = True

            B163.ReadOnly = True
            B143.ReadOnly = True

            B率1.ReadOnly = True
            B率2.ReadOnly = True
            B率3.ReadOnly = True

            エラー表示.ReadOnly = True
            エラー表示.Visible = False

            ' The same 1 to 887 test on the insurer code also chooses the form title above and the
            ' 番 reference labels below, so all three must change together; in range only the 集計表
            ' box is hidden, otherwise the three rate boxes and YB7_1 through YB9_1 are.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                '集計表
                集計表.Visible = False
            Else
                '集計表
                B率1.Visible = False
                B率2.Visible = False
                B率3.Visible = False
                YB7_1.Visible = False
                YB7_2.Visible = False   '2019/07/23
                YB8_1.Visible = False   '2019/07/23
                YB8_2.Visible = False   '2019/07/23
                YB9_1.Visible = False   '2019/06/19
            End If

            エラー表示.Visible = False

            '項目へフォーカスが来たら全選択
            様式名.Attributes.Add("onfocus", "this.select();")
            NENDO.Attributes.Add("onfocus", "this.select();")
            TUKI.Attributes.Add("onfocus", "this.select();")
            集計表.Attributes.Add("onfocus", "this.select();")
            年月.Attributes.Add("onfocus", "this.select();")
            前月.Attributes.Add("onfocus", "this.select();")

            ' Every entry box, read-only ones included, gets select-all on focus so that typing
            ' replaces the whole value; a box added to the form needs its own line here and, if it
            ' is a key item, a ReadOnly line above.
            B174.Attributes.Add("onfocus", "this.select();")
            B71.Attributes.Add("onfocus", "this.select();")
            B220.Attributes.Add("onfocus", "this.select();")
            B231.Attributes.Add("onfocus", "this.select();")
            B72.Attributes.Add("onfocus", "this.select();")
            B175.Attributes.Add("onfocus", "this.select();")
            B186.Attributes.Add("onfocus", "this.select();")
            B73.Attributes.Add("onfocus", "this.select();")
            B21.Attributes.Add("onfocus", "this.select();")
            B232.Attributes.Add("onfocus", "this.select();")
            B187.Attributes.Add("onfocus", "this.select();")
            B74.Attributes.Add("onfocus", "this.select();")
            B176.Attributes.Add("onfocus", "this.select();")
            B75.Attributes.Add("onfocus", "this.select();")
            B221.Attributes.Add("onfocus", "this.select();")
            B233.Attributes.Add("onfocus", "this.select();")
            B246.Attributes.Add("onfocus", "this.select();")
            B177.Attributes.Add("onfocus", "this.select();")
            B188.Attributes.Add("onfocus", "this.select();")
            B152.Attributes.Add("onfocus", "this.select();")
            B22.Attributes.Add("onfocus", "this.select();")
            B234.Attributes.Add("onfocus", "this.select();")
            B189.Attributes.Add("onfocus", "this.select();")
            B154.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")
            B23.Attributes.Add("onfocus", "this.select();")
            B235.Attributes.Add("onfocus", "this.select();")
            B190.Attributes.Add("onfocus", "this.select();")
            B77.Attributes.Add("onfocus", "this.select();")
            B30.Attributes.Add("onfocus", "this.select();")
            B78.Attributes.Add("onfocus", "this.select();")
            B293.Attributes.Add("onfocus", "this.select();")
            B79.Attributes.Add("onfocus", "this.select();")
            B294.Attributes.Add("onfocus", "this.select();")
            B80.Attributes.Add("onfocus", "this.select();")
            B295.Attributes.Add("onfocus", "this.select();")
            B305.Attributes.Add("onfocus", "this.select();")
            B296.Attributes.Add("onfocus", "this.select();")
            B306.Attributes.Add("onfocus", "this.select();")
            B473.Attributes.Add("onfocus", "this.select();")
            B474.Attributes.Add("onfocus", "this.select();")
            B475.Attributes.Add("onfocus", "this.select();")
            B476.Attributes.Add("onfocus", "this.select();")
            B477.Attributes.Add("onfocus", "this.select();")
            B81.Attributes.Add("onfocus", "this.select();")
            B297.Attributes.Add("onfocus", "this.select();")
            B82.Attributes.Add("onfocus", "this.select();")
            B298.Attributes.Add("onfocus", "this.select();")
            B247.Attributes.Add("onfocus", "this.select();")
            B207.Attributes.Add("onfocus", "this.select();")
            B156.Attributes.Add("onfocus", "this.select();")
            B299.Attributes.Add("onfocus", "this.select();")
            B83.Attributes.Add("onfocus", "this.select();")
            B33.Attributes.Add("onfocus", "this.select();")
            B84.Attributes.Add("onfocus", "this.select();")
            B208.Attributes.Add("onfocus", "this.select();")
            B301.Attributes.Add("onfocus", "this.select();")
            B210.Attributes.Add("onfocus", "this.select();")
            B85.Attributes.Add("onfocus", "this.select();")
            B209.Attributes.Add("onfocus", "this.select();")
            B302.Attributes.Add("onfocus", "this.select();")
            B211.Attributes.Add("onfocus", "this.select();")
            B307.Attributes.Add("onfocus", "this.select();")
            YB4_2.Attributes.Add("onfocus", "this.select();")
            B308.Attributes.Add("onfocus", "this.select();")
            YB5_2.Attributes.Add("onfocus", "this.select();")
            B309.Attributes.Add("onfocus", "this.select();")
            YB6_2.Attributes.Add("onfocus", "this.select();")
            B310.Attributes.Add("onfocus", "this.select();")
            B318.Attributes.Add("onfocus", "this.select();")
            B35.Attributes.Add("onfocus", "this.select();")
            B311.Attributes.Add("onfocus", "this.select();")
            B319.Attributes.Add("onfocus", "this.select();")
            B300.Attributes.Add("onfocus", "this.select();")
            B303.Attributes.Add("onfocus", "this.select();")
            B304.Attributes.Add("onfocus", "this.select();")
            B312.Attributes.Add("onfocus", "this.select();")
            B320.Attributes.Add("onfocus", "this.select();")
            B37.Attributes.Add("onfocus", "this.select();")
            B313.Attributes.Add("onfocus", "this.select();")
            B322.Attributes.Add("onfocus", "this.select();")
            B314.Attributes.Add("onfocus", "this.select();")
            B321.Attributes.Add("onfocus", "this.select();")
            B323.Attributes.Add("onfocus", "this.select();")
            B39.Attributes.Add("onfocus", "this.select();")
            B315.Attributes.Add("onfocus", "this.select();")
            B90.Attributes.Add("onfocus", "this.select();")
            B254.Attributes.Add("onfocus", "this.select();")
            B255.Attributes.Add("onfocus", "this.select();")
            B316.Attributes.Add("onfocus", "this.select();")
            B317.Attributes.Add("onfocus", "this.select();")
            B91.Attributes.Add("onfocus", "this.select();")
            B93.Attributes.Add("onfocus", "this.select();")
            B259.Attributes.Add("onfocus", "this.select();")
            B201.Attributes.Add("onfocus", "this.select();")
            B226.Attributes.Add("onfocus", "this.select();")
            B244.Attributes.Add("onfocus", "this.select();")
            B229.Attributes.Add("onfocus", "this.select();")
            B256.Attributes.Add("onfocus", "this.select();")
            B260.Attributes.Add("onfocus", "this.select();")
            B257.Attributes.Add("onfocus", "this.select();")
            B36.Attributes.Add("onfocus", "this.select();")
            B185.Attributes.Add("onfocus", "this.select();")
            B38.Attributes.Add("onfocus", "this.select();")
            B94.Attributes.Add("onfocus", "this.select();")
            B40.Attributes.Add("onfocus", "this.select();")
            B92.Attributes.Add("onfocus", "this.select();")
            B325.Attributes.Add("onfocus", "this.select();")
            B95.Attributes.Add("onfocus", "this.select();")
            B41.Attributes.Add("onfocus", "this.select();")
            B42.Attributes.Add("onfocus", "this.select();")
            B43.Attributes.Add("onfocus", "this.select();")
            B44.Attributes.Add("onfocus", "this.select();")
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
            B278.Attributes.Add("onfocus", "this.select();")
            B279.Attributes.Add("onfocus", "this.select();")
            B280.Attributes.Add("onfocus", "this.select();")
            B281.Attributes.Add("onfocus", "this.select();")
            B282.Attributes.Add("onfocus", "this.select();")
            B159.Attributes.Add("onfocus", "this.select();")
            B160.Attributes.Add("onfocus", "this.select();")
            B161.Attributes.Add("onfocus", "this.select();")
            B162.Attributes.Add("onfocus", "this.select();")
            B163.Attributes.Add("onfocus", "this.select();")
            B139.Attributes.Add("onfocus", "this.select();")
            B140.Attributes.Add("onfocus", "this.select();")
            B141.Attributes.Add("onfocus", "this.select();")
            B142.Attributes.Add("onfocus", "this.select();")
            B143.Attributes.Add("onfocus", "this.select();")

            B率1.Attributes.Add("onfocus", "this.select();")
            B率2.Attributes.Add("onfocus", "this.select();")
            B率3.Attributes.Add("onfocus", "this.select();")

            YB7_1.Attributes.Add("onfocus", "this.select();")
            YB7_2.Attributes.Add("onfocus", "this.select();")
            YB8_1.Attributes.Add("onfocus", "this.select();")
            YB8_2.Attributes.Add("onfocus", "this.select();")
            YB9_1.Attributes.Add("onfocus", "this.select();")
            備考01.Attributes.Add("onfocus", "this.select();")
            備考02.Attributes.Add("onfocus", "this.select();")
            備考03.Attributes.Add("onfocus", "this.select();")

            エラー表示.Attributes.Add("onfocus", "this.select();")
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")

            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")

            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月")
            ' The codes are zero-padded to two and three digits and these same strings are spliced
            ' into the lookup conditions below: prefecture 7 and insurer 5 give "TCD = 07" and
            ' "HCD = 005 and TCD = 07".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")
            前月.Text = gﾈﾝｹﾞﾂ.AddMonths(-1).ToString("yyyy/MM/dd")

            '集計表の参照セル番号
            番1.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB7-1", "")
            番2.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB7-2", "")
            番3.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB8-1", "")
            番4.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB8-2", "")
            番5.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB9-1", "")

            ' Data_Set runs once the header boxes are filled and before the focus search; its
            ' Boolean result is not checked here, since its failures are already shown by JMsgBox
            ' inside it.
            Data_Set()

            ' Only two levels are searched, the top-level controls and their direct children, so a
            ' box nested deeper is never chosen; the exact type-name test also skips subclasses of
            ' TextBox.
            For Each ctl In Page.Controls
                For Each ctl2 In ctl.Controls
                    ' AndAlso guards the late-bound ReadOnly read, which only a TextBox has; with
                    ' And it would also be evaluated for other controls and fail at run time.
                    If ctl2.GetType.ToString = "System.Web.UI.WebControls.TextBox" _
                        AndAlso (ctl2.Visible = True _
                        And ctl2.ReadOnly = False) Then
                        ctl2.Focus()
                        ' Exit For leaves only the inner loop, so the outer loop goes on over the
                        ' remaining top-level controls and may call Focus again on a box in a
                        ' later container.
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Returns True once a row has been read or the insert-and-reselect path has finished, even if
    ''' the reselect finds nothing; on any exception it shows the message and returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim conn_flg As Boolean = False
        Dim strSQL As String = ""
        Dim dbsys As New OdbcDbIf
        Data_Set = False
        strSQL = Sql_Select_Set()
        Try
            dbsys.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            conn_flg = True
            myReader = dbsys.ExecuteSql2(strSQL, -1)

            ' Only the first row is read and passed to Gamen_Set.
            If myReader.HasRows = True Then
                myReader.Read()
                Gamen_Set(myReader)
            Else
                ' Data_Insert uses its own connection and transaction while this connection stays
                ' open; its result is ignored, so if the insert fails, for example because another
                ' user created the row first, the reselect still runs and shows whatever row now
                ' exists.
                Data_Insert()
                '一度追加後読込
                strSQL = Sql_Select_Set()
                myReader = dbsys.ExecuteSql2(strSQL, -1)
                If myReader.HasRows = True Then
                    myReader.Read()
                    Gamen_Set(myReader)
                End If
            End If
            ' conn_flg is cleared before Disconnect so that an exception from Disconnect or
            ' Dispose does not make the catch block disconnect a second time.
            conn_flg = False
            dbsys.Disconnect()
            myReader.Dispose()
            Return True
        Catch ex As Exception
            ' Cleanup happens only when Connect succeeded; a failure in Connect itself goes
            ' straight to the message.
            If conn_flg Then
                If Not myReader Is Nothing Then
                    myReader.Dispose()
                End If
                dbsys.Disconnect()
            End If
            JMsgBox("Data_Set", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Creates the row that Data_Set could not find with two parameterised statements run in order
    ''' through the same prm variable; it returns True only after commit.
    ''' </summary>
    Private Function Data_Insert() As Boolean
        Dim strSQL As String = ""
        Dim dbsys As New OdbcDbIf
        Dim tran_flg As Boolean = False

        Data_Insert = False

        Dim prm As Object() = Nothing
        ' prm starts as Nothing and is handed to Sql_Insert_Set_01 before the connection is
        ' opened; whatever prm holds afterwards is the parameter list for the first statement.
        strSQL = Sql_Insert_Set_01(prm)
        ' Both insert statements run in one transaction, so either both rows are created or
        ' neither is.

        Try
            dbsys.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            ' tran_flg is set before BeginTransaction, so any failure from that call onward leads
            ' the catch block to roll back and disconnect, while a failure in Connect skips both.
            tran_flg = True
            dbsys.BeginTransaction()
            dbsys.ExecuteParam(strSQL, prm)
            ' Arguments are evaluated left to right, so Sql_Insert_Set_02(prm) is built first,
            ' after the first insert has run, and prm is then read for the second argument.
            dbsys.ExecuteParam(Sql_Insert_Set_02(prm), prm)
            dbsys.CommitTransaction()
            dbsys.Disconnect()
            Data_Insert = True
        Catch ex As Exception
            If tran_flg Then
                dbsys.RollbackTransaction()
                dbsys.Disconnect()
            End If
            ' Any failure, whatever its cause, shows this same text and the exception's own
            ' message is discarded; Data_Insert then returns False.
            JMsgBox("Data_Insert", "他のユーザが処理しました。メニューに戻ってください。")
        End Try
    End Function

    ''' <summary>
    ''' Saves the screen in two statements inside one transaction; an empty result from either is
    ''' treated as a change by another user and undoes both, and only on success is the new stamp
    ''' copied into gupdchk and the array stored in session.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim dbsys As New OdbcDbIf
        Dim tran_flg As Boolean = False

        ' One captured instant supplies both the seconds and the milliseconds, so the two parts of
        ' the stamp agree.
        Dim DateNow As DateTime = Date.Now

        Data_Update = False


        ' "yyyy/MM/dd HH:mm:ss" is 19 characters and the milliseconds are padded to 3 digits,
        ' so cutting to 20 keeps only their first digit, the tenths: 345 ms adds "3", 7 ms adds "0".
        gupdchk(0) = DateNow.ToString("yyyy/MM/dd HH:mm:ss") & DateNow.Millisecond.ToString("000")
        ' gupdchk(0) is overwritten before the transaction starts, so it holds the new stamp even
        ' when the update then fails; elements 1 and 2 and the Session assignment wait for the
        ' commit.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            dbsys.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            tran_flg = True
            dbsys.BeginTransaction()

            '更新処理
            Dim prm As Object() = Nothing
            ' The first statement takes its parameters through prm from Sql_Update_Set_01; the
            ' second, from Sql_Update_Set_02, is run without parameters through ExecuteSql5.
            strSQL = Sql_Update_Set_01(prm)
            ' No rows in the result means the first statement matched nothing; throwing sends
            ' control to the rollback with the conflict text as the message.
            If dbsys.ExecuteParam(strSQL, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新処理
            strSQL = Sql_Update_Set_02()
            ' ExecuteSql5 returns a count, and zero is handled like the first statement's empty
            ' result, so neither change is kept.
            If dbsys.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            dbsys.CommitTransaction()
            dbsys.Disconnect()
            ' Elements 1 and 2 take the same stamp only after commit, so a failed attempt leaves
            ' them as they were.
            gupdchk(1) = gupdchk(0)  '更新時
            gupdchk(2) = gupdchk(0)  '転記時
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            If tran_flg Then
                '失敗したら元に戻す
                dbsys.RollbackTransaction()
                dbsys.Disconnect()
            End If
            ' The message shown is the exception's text, so the conflict text thrown above reaches
            ' the user unchanged; the first argument is the label as written.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function

#End Region

End Class
