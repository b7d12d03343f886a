' Drives a data-entry form for one insurer's monthly figures. On every request it rebuilds its
' context from the session parameter, and on the first request it configures the form's boxes and
' loads the stored record. Page_Load copies the session values into page fields and builds a check
' key from them, then calls Data_Set. Data_Set reads the record and, when there is none, has
' Data_Insert create it before reading again. Data_Update runs two update statements in one
' transaction; only when neither reports zero rows does it store a new timestamp in the UpdChk
' session array, which Page_Load reads back on the next request. Each database method opens and
' closes its own connection and reports exceptions raised inside its Try through JMsgBox.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class GB0画111
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request: the session check and the field copies come first, then the
    ''' first-request setup, which loads the data and sets focus last, after Data_Set has filled the
    ''' boxes.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing session parameter means the session has timed out.
        If Session("Param") Is Nothing Then
            ' Response.Redirect with a single argument ends the response, so nothing below runs
            ' for such a request.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The cast assumes the session holds a ClsCommon.Param_Struct; any other type there
            ' makes CType throw.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These copies sit above the IsPostBack test, so they run on postbacks too, and anything
        ' that runs later in the request sees the current values.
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

        ' Builds a key from fixed-width pieces: the year of the fiscal year, the year and month of
        ' the target month, a 2-digit prefecture, a 3-digit insurer and a 2-digit division. For
        ' example, 2023-04-01, 2023-06-01, 13, 5 and 1 give "2023" + "202306" + "13" + "005" +
        ' "01" = "20232023061300501". A value wider than its format, such as 100 under d2, is not
        ' cut, so the key grows longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' UpdChk holds the timestamps stored by Data_Update; when the session has none, gupdchk
        ' keeps the value it already had.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' The setup below runs only on the first request; on postbacks the controls keep these
        ' settings through view state.
        If Page.IsPostBack = False Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            転記ボタン.OnClientClick = "return confirm('「水色項目」のデータ転記を行います。よろしいですか？');"

            ' A locked record (gLock = 1) becomes view-only: the save, check and transfer buttons
            ' are hidden, and the back button leaves without its confirmation prompt.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                転記ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式２（市町村）", "様式８（市町村）")

            ' Hidden controls are not rendered, but their Text, set further down to dates in
            ' yyyy/MM/dd form, is still kept on the server side.
            NENDO.Visible = False
            TUKI.Visible = False

            集計表.Text = "集計表"

            前月.Visible = False

            ' These boxes can't be typed into, and ASP.NET does not take a value changed in the
            ' browser into Text on postback; the focus search at the end also skips them.
            B23.ReadOnly = True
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
            B190.ReadOnly = True
            B226.ReadOnly = True
            B229.ReadOnly = True
            B235.ReadOnly = True
            B244.ReadOnly = True
            B256.ReadOnly = True
            B257.ReadOnly = True
            B260.ReadOnly = True
            B282.ReadOnly = True
            B297.ReadOnly = True
            B299.ReadOnly = True
            B300.ReadOnly = True
            B303.ReadOnly = True
            B304.ReadOnly = True
            B314.ReadOnly = True
            B316.ReadOnly = True
            B321.ReadOnly = True
            B323.ReadOnly = True
            B481.ReadOnly = True
            B486.ReadOnly = True
            B487.ReadOnly = True
            B490.ReadOnly = True
            B492.ReadOnly = True

            ' The three rate boxes stay visible only for insurer numbers 1 to 887, as decided
            ' below.
            B率1.ReadOnly = True
            B率2.ReadOnly = True
            B率3.ReadOnly = True

            エラー数.ReadOnly = True
            エラー数.Visible = False
            エラー表示.ReadOnly = True
            エラー表示.Visible = False

            ' Insurer numbers 1 to 887 inclusive get the 様式２ title and hide the summary-table box.
            ' Any other number, such as 888 or 0, gets 様式８, hides the rate boxes and the YB7 to
            ' YB9 boxes, and gets empty 番 labels.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                集計表.Visible = False

            Else
                B率1.Visible = False
                B率2.Visible = False
                B率3.Visible = False

                ' Hiding these boxes also keeps them out of the focus search, because a hidden box
                ' reports Visible as False.
                Me.YB7_1.Visible = False
                Me.YB7_2.Visible = False
                Me.YB8_1.Visible = False
                Me.YB8_2.Visible = False
                Me.YB9_1.Visible = False

            End If

            エラー表示.Visible = False

            様式名.Attributes.Add("onfocus", "this.select();")
            NENDO.Attributes.Add("onfocus", "this.select();")
            TUKI.Attributes.Add("onfocus", "this.select();")

            集計表.Attributes.Add("onfocus", "this.select();")

            年月.Attributes.Add("onfocus", "this.select();")
            前月.Attributes.Add("onfocus", "this.select();")
            ' Selecting the content on focus lets a typed value replace the old one instead of
            ' being added to it.
            B23.Attributes.Add("onfocus", "this.select();")
            B30.Attributes.Add("onfocus", "this.select();")
            B33.Attributes.Add("onfocus", "this.select();")
            B35.Attributes.Add("onfocus", "this.select();")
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
            B185.Attributes.Add("onfocus", "this.select();")
            B186.Attributes.Add("onfocus", "this.select();")
            B190.Attributes.Add("onfocus", "this.select();")
            B201.Attributes.Add("onfocus", "this.select();")
            B207.Attributes.Add("onfocus", "this.select();")
            B208.Attributes.Add("onfocus", "this.select();")
            B209.Attributes.Add("onfocus", "this.select();")
            B210.Attributes.Add("onfocus", "this.select();")
            B211.Attributes.Add("onfocus", "this.select();")
            B220.Attributes.Add("onfocus", "this.select();")
            B226.Attributes.Add("onfocus", "this.select();")
            B229.Attributes.Add("onfocus", "this.select();")
            B231.Attributes.Add("onfocus", "this.select();")
            B235.Attributes.Add("onfocus", "this.select();")
            B244.Attributes.Add("onfocus", "this.select();")
            B246.Attributes.Add("onfocus", "this.select();")
            B254.Attributes.Add("onfocus", "this.select();")
            B255.Attributes.Add("onfocus", "this.select();")
            B256.Attributes.Add("onfocus", "this.select();")
            B257.Attributes.Add("onfocus", "this.select();")
            B259.Attributes.Add("onfocus", "this.select();")
            B260.Attributes.Add("onfocus", "this.select();")
            B278.Attributes.Add("onfocus", "this.select();")
            B279.Attributes.Add("onfocus", "this.select();")
            B280.Attributes.Add("onfocus", "this.select();")
            B281.Attributes.Add("onfocus", "this.select();")
            B282.Attributes.Add("onfocus", "this.select();")
            B293.Attributes.Add("onfocus", "this.select();")
            B294.Attributes.Add("onfocus", "this.select();")
            B295.Attributes.Add("onfocus", "this.select();")
            B296.Attributes.Add("onfocus", "this.select();")
            B297.Attributes.Add("onfocus", "this.select();")
            B298.Attributes.Add("onfocus", "this.select();")
            B299.Attributes.Add("onfocus", "this.select();")
            B300.Attributes.Add("onfocus", "this.select();")
            B301.Attributes.Add("onfocus", "this.select();")
            B302.Attributes.Add("onfocus", "this.select();")
            B303.Attributes.Add("onfocus", "this.select();")
            B304.Attributes.Add("onfocus", "this.select();")
            B309.Attributes.Add("onfocus", "this.select();")
            B312.Attributes.Add("onfocus", "this.select();")
            B313.Attributes.Add("onfocus", "this.select();")
            B314.Attributes.Add("onfocus", "this.select();")
            B315.Attributes.Add("onfocus", "this.select();")
            B316.Attributes.Add("onfocus", "this.select();")
            B317.Attributes.Add("onfocus", "this.select();")
            B320.Attributes.Add("onfocus", "this.select();")
            B321.Attributes.Add("onfocus", "this.select();")
            B322.Attributes.Add("onfocus", "this.select();")
            B323.Attributes.Add("onfocus", "this.select();")
            B325.Attributes.Add("onfocus", "this.select();")
            B473.Attributes.Add("onfocus", "this.select();")
            B474.Attributes.Add("onfocus", "this.select();")
            B475.Attributes.Add("onfocus", "this.select();")
            B476.Attributes.Add("onfocus", "this.select();")
            B477.Attributes.Add("onfocus", "this.select();")
            B478.Attributes.Add("onfocus", "this.select();")
            B479.Attributes.Add("onfocus", "this.select();")
            B480.Attributes.Add("onfocus", "this.select();")
            B481.Attributes.Add("onfocus", "this.select();")
            B482.Attributes.Add("onfocus", "this.select();")
            B483.Attributes.Add("onfocus", "this.select();")
            B484.Attributes.Add("onfocus", "this.select();")
            B485.Attributes.Add("onfocus", "this.select();")
            B486.Attributes.Add("onfocus", "this.select();")
            B487.Attributes.Add("onfocus", "this.select();")
            B488.Attributes.Add("onfocus", "this.select();")
            B489.Attributes.Add("onfocus", "this.select();")
            B490.Attributes.Add("onfocus", "this.select();")
            B491.Attributes.Add("onfocus", "this.select();")
            B492.Attributes.Add("onfocus", "this.select();")

            ' The YB boxes get the same select-on-focus behavior; YB7 to YB9 among them are hidden
            ' outside the 1 to 887 range.
            YB4_2.Attributes.Add("onfocus", "this.select();")
            YB5_2.Attributes.Add("onfocus", "this.select();")
            YB6_2.Attributes.Add("onfocus", "this.select();")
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

            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　：　" + cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) + "年" + gﾈﾝｹﾞﾂ.ToString("M月")

            ' The codes are zero-padded to a fixed width; for example, insurer 5 becomes "005" and
            ' prefecture 3 becomes "03".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

            ' The padded codes go straight into the lookup condition, so the insurer-name lookup
            ' uses a condition such as "HCD = 005 and TCD = 03".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")
            ' The hidden boxes hold the full dates as text, for example 2023/06/01 for the target
            ' month.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")

            前月.Text = gﾈﾝｹﾞﾂ.AddMonths(-1).ToString("yyyy/MM/dd")
            番1.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB7-1", "")
            番2.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB7-2", "")
            番3.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB8-1", "")
            番4.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB8-2", "")
            番5.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB9-1", "")

            ' Fills the form from the stored record, creating that record first when the select
            ' finds none.
            Data_Set()

            ' Walks two levels of controls, the page's own controls and each one's children, and
            ' focuses the first visible, editable text box at the child level. The type-name
            ' comparison matches TextBox itself and not its subclasses. Exit For leaves only the
            ' inner loop, so the scan goes on with the next top-level control.
            For Each ctr_form As Object In Me.Page.Controls
                For Each ctr As Object In ctr_form.Controls
                    If ctr.GetType.ToString() = "System.Web.UI.WebControls.TextBox" Then
                        ' Visible is False when the box or any of its parents is hidden, so boxes
                        ' hidden above for the insurer range are skipped.
                        If ctr.Visible = True And ctr.ReadOnly = False Then
                            ctr.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If

    End Sub


    '-------------------------------------------------------------------------------
    '　データセット
    '-------------------------------------------------------------------------------
    Private Function Data_Set() As Boolean
        ' The reader is declared outside Try so that the Catch block can dispose it when the
        ' failure came after a query had already returned one.
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' A fresh OdbcDbIf for each call keeps this connection separate from the ones Data_Insert
        ' and Data_Update open.
        Dim OdbcDb As New OdbcDbIf
        Dim rtn As Boolean = False
        ' conn_flg becomes True only after Connect succeeds, so the Catch block disconnects only a
        ' connection that was actually opened.
        Dim conn_flg As Boolean = False

        ' The select text is built before Try, so an exception while building it is not caught
        ' here.
        strSQL = Sql_Select_Set()

        Try
            OdbcDb.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            conn_flg = True
            dbReader = OdbcDb.ExecuteSql2(strSQL, -1)

            ' Only the first row is read, and Gamen_Set takes its values from that current row.
            If dbReader.HasRows Then
                dbReader.Read()
                '画面セット
                Gamen_Set(dbReader)
            Else
                ' Data_Insert commits on its own connection before returning, so the repeated
                ' select on this still-open connection can see the new row. If the insert fails,
                ' Data_Insert shows its own message, the select finds no row, and the form stays
                ' unfilled.
                Data_Insert()
                strSQL = Sql_Select_Set()
                dbReader = OdbcDb.ExecuteSql2(strSQL, -1)
                If dbReader.HasRows Then
                    dbReader.Read()
                    '画面セット
                    Gamen_Set(dbReader)
                End If
            End If
            OdbcDb.Disconnect()
            dbReader.Dispose()
            ' rtn becomes True only when every step above finished without an exception.
            rtn = True

        Catch ex As Exception
            If conn_flg Then
                ' dbReader is still Nothing when the failure happened in the first query, hence
                ' the check.
                If Not dbReader Is Nothing Then dbReader.Dispose()
                OdbcDb.Disconnect()
            End If
            ' The user sees the exception text exactly as it was raised.
            JMsgBox("Data_Set", ex.Message)
        End Try

        Return rtn

    End Function

    '-------------------------------------------------------------------------------
    '　データインサート
    '-------------------------------------------------------------------------------
    Private Function Data_Insert() As Boolean

        Dim strSQL As String = ""

        ' Like Data_Set, this method uses its own connection, so the insert commits independently
        ' of the caller's open reader.
        Dim OdbcDb As New OdbcDbIf
        Dim rtn As Boolean = False
        Dim tran_flg As Boolean = False

        ' Both insert statements run inside one transaction, so either both rows are created or
        ' neither is.
        Dim prm As Object() = Nothing
        ' Sql_Insert_Set_01 is handed prm while it builds the first statement, and the same
        ' variable goes with both statements.
        strSQL = Sql_Insert_Set_01(prm)

        Try
            OdbcDb.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            ' tran_flg is set right after Connect, so the Catch block rolls back and disconnects
            ' only when a connection exists.
            tran_flg = True
            OdbcDb.BeginTransaction()
            OdbcDb.ExecuteParam(strSQL, prm)
            ' Arguments are evaluated left to right, so Sql_Insert_Set_02 runs before prm is read
            ' for this second call.
            OdbcDb.ExecuteParam(Sql_Insert_Set_02(prm), prm)
            OdbcDb.CommitTransaction()
            OdbcDb.Disconnect()
            rtn = True

        Catch ex As Exception
            If tran_flg Then
                ' The rollback undoes the first insert when the second one fails.
                OdbcDb.RollbackTransaction()
                OdbcDb.Disconnect()
            End If
            ' Any failure here, including a connection error, shows this same fixed message
            ' instead of the exception text, unlike Data_Set and Data_Update.
            JMsgBox("Data_Insert", "他のユーザが処理しました。メニューに戻ってください。")
        End Try

        Return rtn

    End Function

    '-------------------------------------------------------------------------------
    '　データアップデート
    '-------------------------------------------------------------------------------
    Private Function Data_Update() As Boolean

        Dim strSQL As String = ""

        Dim OdbcDb As New OdbcDbIf
        Dim rtn As Boolean = False
        Dim tran_flg As Boolean = False
        Dim dtnow As Date = Date.Now
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters. The millisecond is padded to 3 digits, and
        ' Substring keeps only its first digit, the tenths. For example, 7 ms and 45 ms add "0" and 123
        ' ms adds "1". The new stamp is written to slot 0 before the update runs, so it has
        ' already changed even if the save later fails.
        gupdchk(0) = dtnow.ToString("yyyy/MM/dd HH:mm:ss") & dtnow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            OdbcDb.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            tran_flg = True
            OdbcDb.BeginTransaction()

            Dim prm As Object() = Nothing
            strSQL = Sql_Update_Set_01(prm)
            ' A result table with no rows means the first statement matched nothing, which is
            ' treated as another user having processed the record. The throw jumps to the Catch
            ' block, so nothing is committed.
            If OdbcDb.ExecuteParam(strSQL, prm).Rows.Count = 0 Then Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            strSQL = Sql_Update_Set_02()
            ' ExecuteSql5 returns a count here, and zero is handled the same way; the rollback
            ' also undoes the first statement.
            If OdbcDb.ExecuteSql5(strSQL, -1) = 0 Then Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            OdbcDb.CommitTransaction()
            OdbcDb.Disconnect()
            ' Only after a successful commit do slots 1 and 2 take the new stamp and the array go
            ' back into Session, where Page_Load reads it on the next request.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            rtn = True

        Catch ex As Exception
            If tran_flg Then
                OdbcDb.RollbackTransaction()
                OdbcDb.Disconnect()
            End If
            ' For the two zero-row cases, the message shown is the fixed text thrown above; other
            ' failures show the exception text as raised.
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        ' True only when both statements reported rows and the commit succeeded.
        Return rtn

    End Function

End Class
