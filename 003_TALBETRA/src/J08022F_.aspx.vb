' Renders a PDF report for one year and one prefecture code, with one row per insurer. Page_Load
' copies the session parameters into page fields and then calls Sql_Select_Set, which reads those
' fields to build a single SELECT. Page_Load runs that SELECT over ODBC and binds the first result
' table to a local .rdlc report under the name "DataSet1". The rendered PDF bytes are written
' directly to the response. Any error other than the ThreadAbortException raised by Response.End
' is shown through JMsgBox as a browser alert. The database connection is closed in Finally
' whether rendering succeeds or fails.
Imports Microsoft.Reporting.WebForms

''' <summary>
''' ASP.NET creates a new page instance for each request, so these fields only carry values from
''' Page_Load to Sql_Select_Set within one request.
''' </summary>
Public Class J08022F印
    Inherits System.Web.UI.Page

    '変数宣言 --->必要な変数を追記してください
    Dim guserid As String    'ユーザID
    ''' <summary>
    ''' Filters tb1.TCD in the WHERE clause and supplies the two-digit prefecture part of gchkkey.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                                                         '都道府県番号
    ''' <summary>
    ''' Sql_Select_Set checks this value against ranges to decide how many months to step back for
    ''' stuki; it also supplies the three-digit part of gchkkey.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                                                            '保険者番号
    ''' <summary>
    ''' Used as the lookup date for the gm2 era row and as the base from which sDate steps back two
    ''' or three months.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                                                              '処理年月
    ''' <summary>
    ''' Used as the NENDO filter, as the lookup date for the gm1 era row, and as the base year for
    ''' the eleven era labels (this year plus or minus up to five years).
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date                                                                          'n月度年度
    ''' <summary>
    ''' In this file it is only read when gchkkey is built, formatted to at least two digits.
    ''' </summary>
    Dim gdiv As Integer                     '基本情報ﾖﾐｺﾐ用
    Dim gmenu As String                     '選択メニュー
    Dim gikbn1 As Integer                   '医科ﾚｾ電
    Dim gikbn2 As Integer                   'DPC
    Dim gikbn3 As Integer                   'その他
    Dim gskbn1 As String                    '同意なしは審査だけ
    Dim gskbn2 As String                    '振込支払い区分=한지불구분
    Dim gskbn3 As String                    '提供データ区分=제공데이타구분
    ''' <summary>
    ''' Built in Page_Load by concatenating the year, year-month, prefecture, insurer and division
    ''' values.
    ''' </summary>
    Dim gchkkey As String                   'ﾁｪｯｸ用キー
    Dim gupdchk(8) As String                'ﾁｪｯｸ押した際の状況確認ﾃｰﾌﾞﾙ内容記録(0:ﾃｽﾄ,1:送付,2:納品,3:入力,4:訂正,5:初期値,6:受領,7:引渡し,8:保留)
    ''' <summary>
    ''' Supplies GetWareki, which Sql_Select_Set calls to turn dates into era label text for the
    ''' report.
    ''' </summary>
    Dim cm As New ClsCommon                 '共通クラス

    ''' <summary>
    ''' Filled from Session("Param") at the start of each load; every g* field is copied from it
    ''' before the query is built.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct        'S_62_03 状態保持用引数作成 2014.10.15

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'S_62_03 状態保持用コード追加 2014.10.15 ->
        'SESSIONチェック
        If Session("Param") Is Nothing Then
            ' With a single argument, Response.Redirect ends the response by throwing
            ' ThreadAbortException, so nothing below runs when the session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' CType throws InvalidCastException if the session holds an object of some other type
            ' under "Param".
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        'S_62_03 状態保持用コード追加 2014.10.15 <-

        '変数受け渡し --->必要な変数を追記してください
        guserid = pm.guserid
        ' These assignments must finish before Sql_Select_Set is called, because it reads the
        ' fields and not pm.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1 'ｶﾚﾝﾀﾞｰコンポーネント作成用
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' Format "d2"/"d3" pads on the left with zeros but never truncates. For example, TCD 5,
        ' HCD 12 and DIV 3 append "05", "012" and "03" after the 4-digit year and the 6-digit
        ' year-month. A value wider than its format makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The .rdlc path is formed below by appending the file name to this value with no
        ' separator, so this physical path is expected to end in a separator.
        Dim webPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/") '共通

        '変数宣言
        Dim objDB As New OdbcDbIf
        ' This empty DataSet is replaced by whatever ExecuteSql3 returns; only its first table is
        ' used.
        Dim ds As New DataSet("DataSet1")
        Dim rd As New ReportDataSource
        Dim SqlString As String

        '帳票に出力するデータの取得
        SqlString = Sql_Select_Set() 'SQL文作成

        ' Response.End inside this block throws ThreadAbortException, which the first Catch
        ' absorbs so a successful PDF is not reported as an error.
        Try

            ' The connection must be open before ExecuteSql3; Finally disconnects it on both the
            ' success and the error path.
            objDB.Connect("kokuho", "kokuho", "kokuho", -1)                                                   '接続開始
            ' The whole report comes from this one statement, so every field the .rdlc uses must
            ' appear as a column alias built in Sql_Select_Set.
            ds = objDB.ExecuteSql3(SqlString, -1)                                                       '対象データ抽出
            ' Reset clears any report definition and data sources already on the viewer, so the
            ' path and the single data source set next are the only ones used.
            ReportViewer1.Reset()

            'データセットとレポート(rdlcファイル)の関連付け
            ReportViewer1.LocalReport.ReportPath = webPath & "J08022F印.rdlc"

            '印刷するデータセットを指定
            rd.Name = "DataSet1"
            ' The data source Name must match the dataset name declared inside the .rdlc, or
            ' rendering fails. Only Tables(0) is bound because the query produces a single result
            ' set.
            rd.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)

            'PDFへ出力
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' Render with "PDF" returns the finished document as a byte array; the content type
            ' tells the browser to treat the body as a PDF.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End flushes the PDF and stops the page, so no page markup is appended to
            ' the binary output. It does so by throwing ThreadAbortException.
            Response.End()

            ' オブジェクト開放
            ds.Dispose()                                                                            'データセット開放
            rd = Nothing

        Catch ex As System.Threading.ThreadAbortException
            '何もしない

        Catch ex As Exception
            ' Prefixes the message with the method name, so the alert shows where the error came
            ' from.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' DB切断
            objDB.Disconnect()                                                                 'DB切断
        End Try

    End Sub

    'SQL文字列作成 S_62 帳票印刷 2014.09.26
    Private Function Sql_Select_Set() As String

        ' Builds the report query as one string. tb1 is the driving table; tb2 to tb4 are
        ' inner-joined on NENDO, TCD and HCD, so an insurer appears only if all four tables hold
        ' its row for the year. The master, status and era tables are left-joined, so missing
        ' lookups give NULL columns rather than dropping the row. Per-insurer figures come from
        ' scalar subqueries on JISY09F22A. Era labels and the start date are embedded as constant
        ' literals, so every row carries the same values.
        Dim str As String = ""
        ' Each column is aliased with its table prefix, for example tb1.J101101 becomes
        ' tb1_J101101. This keeps column names distinct in the DataTable the report reads.
        str = "select "
        '基本情報①
        str = str & " tb1.TCD as tb1_TCD"
        ' The tb1 columns come in blocks of seven with suffixes 01 to 07. The blocks run J1011
        ' through J1018, then J1010, then J1019, giving ten blocks and 70 columns.
        str = str & ",tb1.HCD as tb1_HCD"           'HCD
        str = str & ",tb1.NENDO as tb1_NENDO"
        str = str & ",tb1.J101101 as tb1_J101101"
        str = str & ",tb1.J101102 as tb1_J101102"
        str = str & ",tb1.J101103 as tb1_J101103"
        str = str & ",tb1.J101104 as tb1_J101104"
        str = str & ",tb1.J101105 as tb1_J101105"
        str = str & ",tb1.J101106 as tb1_J101106"
        str = str & ",tb1.J101107 as tb1_J101107"
        str = str & ",tb1.J101201 as tb1_J101201"
        str = str & ",tb1.J101202 as tb1_J101202"
        str = str & ",tb1.J101203 as tb1_J101203"
        str = str & ",tb1.J101204 as tb1_J101204"
        str = str & ",tb1.J101205 as tb1_J101205"
        str = str & ",tb1.J101206 as tb1_J101206"
        str = str & ",tb1.J101207 as tb1_J101207"
        str = str & ",tb1.J101301 as tb1_J101301"
        str = str & ",tb1.J101302 as tb1_J101302"
        str = str & ",tb1.J101303 as tb1_J101303"
        str = str & ",tb1.J101304 as tb1_J101304"
        str = str & ",tb1.J101305 as tb1_J101305"
        str = str & ",tb1.J101306 as tb1_J101306"
        str = str & ",tb1.J101307 as tb1_J101307"
        str = str & ",tb1.J101401 as tb1_J101401"
        str = str & ",tb1.J101402 as tb1_J101402"
        str = str & ",tb1.J101403 as tb1_J101403"
        str = str & ",tb1.J101404 as tb1_J101404"
        str = str & ",tb1.J101405 as tb1_J101405"
        str = str & ",tb1.J101406 as tb1_J101406"
        str = str & ",tb1.J101407 as tb1_J101407"
        str = str & ",tb1.J101501 as tb1_J101501"
        str = str & ",tb1.J101502 as tb1_J101502"
        str = str & ",tb1.J101503 as tb1_J101503"
        str = str & ",tb1.J101504 as tb1_J101504"
        str = str & ",tb1.J101505 as tb1_J101505"
        str = str & ",tb1.J101506 as tb1_J101506"
        str = str & ",tb1.J101507 as tb1_J101507"
        str = str & ",tb1.J101601 as tb1_J101601"
        str = str & ",tb1.J101602 as tb1_J101602"
        str = str & ",tb1.J101603 as tb1_J101603"
        str = str & ",tb1.J101604 as tb1_J101604"
        str = str & ",tb1.J101605 as tb1_J101605"
        str = str & ",tb1.J101606 as tb1_J101606"
        str = str & ",tb1.J101607 as tb1_J101607"
        str = str & ",tb1.J101701 as tb1_J101701"
        str = str & ",tb1.J101702 as tb1_J101702"
        str = str & ",tb1.J101703 as tb1_J101703"
        str = str & ",tb1.J101704 as tb1_J101704"
        str = str & ",tb1.J101705 as tb1_J101705"
        str = str & ",tb1.J101706 as tb1_J101706"
        str = str & ",tb1.J101707 as tb1_J101707"
        str = str & ",tb1.J101801 as tb1_J101801"
        str = str & ",tb1.J101802 as tb1_J101802"
        str = str & ",tb1.J101803 as tb1_J101803"
        str = str & ",tb1.J101804 as tb1_J101804"
        str = str & ",tb1.J101805 as tb1_J101805"
        str = str & ",tb1.J101806 as tb1_J101806"
        str = str & ",tb1.J101807 as tb1_J101807"
        str = str & ",tb1.J101001 as tb1_J101001"
        str = str & ",tb1.J101002 as tb1_J101002"
        str = str & ",tb1.J101003 as tb1_J101003"
        str = str & ",tb1.J101004 as tb1_J101004"
        str = str & ",tb1.J101005 as tb1_J101005"
        str = str & ",tb1.J101006 as tb1_J101006"
        str = str & ",tb1.J101007 as tb1_J101007"
        str = str & ",tb1.J101901 as tb1_J101901"
        str = str & ",tb1.J101902 as tb1_J101902"
        str = str & ",tb1.J101903 as tb1_J101903"
        str = str & ",tb1.J101904 as tb1_J101904"
        str = str & ",tb1.J101905 as tb1_J101905"
        str = str & ",tb1.J101906 as tb1_J101906"
        str = str & ",tb1.J101907 as tb1_J101907"
        '基本情報②
        str = str & ",tb2.J201101 as tb2_J201101"
        str = str & ",tb2.J201102 as tb2_J201102"
        str = str & ",tb2.J201103 as tb2_J201103"
        str = str & ",tb2.J201104 as tb2_J201104"
        str = str & ",tb2.J201105 as tb2_J201105"
        str = str & ",tb2.J201106 as tb2_J201106"
        str = str & ",tb2.J201107 as tb2_J201107"
        str = str & ",tb2.J201201 as tb2_J201201"
        str = str & ",tb2.J201202 as tb2_J201202"
        str = str & ",tb2.J201203 as tb2_J201203"
        str = str & ",tb2.J201204 as tb2_J201204"
        str = str & ",tb2.J201205 as tb2_J201205"
        str = str & ",tb2.J201206 as tb2_J201206"
        str = str & ",tb2.J201207 as tb2_J201207"
        str = str & ",tb2.J201301 as tb2_J201301"
        str = str & ",tb2.J201302 as tb2_J201302"
        str = str & ",tb2.J201303 as tb2_J201303"
        str = str & ",tb2.J201304 as tb2_J201304"
        str = str & ",tb2.J201305 as tb2_J201305"
        str = str & ",tb2.J201306 as tb2_J201306"
        str = str & ",tb2.J201307 as tb2_J201307"
        str = str & ",tb2.J201401 as tb2_J201401"
        str = str & ",tb2.J201402 as tb2_J201402"
        str = str & ",tb2.J201403 as tb2_J201403"
        str = str & ",tb2.J201404 as tb2_J201404"
        str = str & ",tb2.J201405 as tb2_J201405"
        str = str & ",tb2.J201406 as tb2_J201406"
        str = str & ",tb2.J201407 as tb2_J201407"
        str = str & ",tb2.J201501 as tb2_J201501"
        str = str & ",tb2.J201502 as tb2_J201502"
        str = str & ",tb2.J201503 as tb2_J201503"
        str = str & ",tb2.J201504 as tb2_J201504"
        str = str & ",tb2.J201505 as tb2_J201505"
        str = str & ",tb2.J201506 as tb2_J201506"
        str = str & ",tb2.J201507 as tb2_J201507"
        str = str & ",tb2.J201601 as tb2_J201601"
        str = str & ",tb2.J201602 as tb2_J201602"
        str = str & ",tb2.J201603 as tb2_J201603"
        str = str & ",tb2.J201604 as tb2_J201604"
        str = str & ",tb2.J201605 as tb2_J201605"
        str = str & ",tb2.J201606 as tb2_J201606"
        str = str & ",tb2.J201607 as tb2_J201607"
        str = str & ",tb2.J201701 as tb2_J201701"
        str = str & ",tb2.J201702 as tb2_J201702"
        str = str & ",tb2.J201703 as tb2_J201703"
        str = str & ",tb2.J201704 as tb2_J201704"
        str = str & ",tb2.J201705 as tb2_J201705"
        str = str & ",tb2.J201706 as tb2_J201706"
        str = str & ",tb2.J201707 as tb2_J201707"
        str = str & ",tb2.J201801 as tb2_J201801"
        str = str & ",tb2.J201802 as tb2_J201802"
        str = str & ",tb2.J201803 as tb2_J201803"
        str = str & ",tb2.J201804 as tb2_J201804"
        str = str & ",tb2.J201805 as tb2_J201805"
        str = str & ",tb2.J201806 as tb2_J201806"
        str = str & ",tb2.J201807 as tb2_J201807"
        str = str & ",tb2.J201001 as tb2_J201001"
        str = str & ",tb2.J201002 as tb2_J201002"
        str = str & ",tb2.J201003 as tb2_J201003"
        str = str & ",tb2.J201004 as tb2_J201004"
        str = str & ",tb2.J201005 as tb2_J201005"
        str = str & ",tb2.J201006 as tb2_J201006"
        str = str & ",tb2.J201007 as tb2_J201007"
        str = str & ",tb2.J201901 as tb2_J201901"
        str = str & ",tb2.J201902 as tb2_J201902"
        str = str & ",tb2.J201903 as tb2_J201903"
        str = str & ",tb2.J201904 as tb2_J201904"
        str = str & ",tb2.J201905 as tb2_J201905"
        str = str & ",tb2.J201906 as tb2_J201906"
        str = str & ",tb2.J201907 as tb2_J201907"
        '基本情報③
        str = str & ",tb3.J301101 as tb3_J301101"
        str = str & ",tb3.J301102 as tb3_J301102"
        str = str & ",tb3.J301103 as tb3_J301103"
        str = str & ",tb3.J301104 as tb3_J301104"
        str = str & ",tb3.J301105 as tb3_J301105"
        str = str & ",tb3.J301106 as tb3_J301106"
        str = str & ",tb3.J301107 as tb3_J301107"
        str = str & ",tb3.J301201 as tb3_J301201"
        str = str & ",tb3.J301202 as tb3_J301202"
        str = str & ",tb3.J301203 as tb3_J301203"
        str = str & ",tb3.J301204 as tb3_J301204"
        str = str & ",tb3.J301205 as tb3_J301205"
        str = str & ",tb3.J301206 as tb3_J301206"
        str = str & ",tb3.J301207 as tb3_J301207"
        str = str & ",tb3.J301301 as tb3_J301301"
        str = str & ",tb3.J301302 as tb3_J301302"
        str = str & ",tb3.J301303 as tb3_J301303"
        str = str & ",tb3.J301304 as tb3_J301304"
        str = str & ",tb3.J301305 as tb3_J301305"
        str = str & ",tb3.J301306 as tb3_J301306"
        str = str & ",tb3.J301307 as tb3_J301307"
        str = str & ",tb3.J301401 as tb3_J301401"
        str = str & ",tb3.J301402 as tb3_J301402"
        str = str & ",tb3.J301403 as tb3_J301403"
        str = str & ",tb3.J301404 as tb3_J301404"
        str = str & ",tb3.J301405 as tb3_J301405"
        str = str & ",tb3.J301406 as tb3_J301406"
        str = str & ",tb3.J301407 as tb3_J301407"
        str = str & ",tb3.J301501 as tb3_J301501"
        str = str & ",tb3.J301502 as tb3_J301502"
        str = str & ",tb3.J301503 as tb3_J301503"
        str = str & ",tb3.J301504 as tb3_J301504"
        str = str & ",tb3.J301505 as tb3_J301505"
        str = str & ",tb3.J301506 as tb3_J301506"
        str = str & ",tb3.J301507 as tb3_J301507"
        str = str & ",tb3.J301701 as tb3_J301701"
        str = str & ",tb3.J301702 as tb3_J301702"
        str = str & ",tb3.J301703 as tb3_J301703"
        str = str & ",tb3.J301704 as tb3_J301704"
        str = str & ",tb3.J301705 as tb3_J301705"
        str = str & ",tb3.J301706 as tb3_J301706"
        str = str & ",tb3.J301707 as tb3_J301707"
        str = str & ",tb3.J301801 as tb3_J301801"
        str = str & ",tb3.J301802 as tb3_J301802"
        str = str & ",tb3.J301803 as tb3_J301803"
        str = str & ",tb3.J301804 as tb3_J301804"
        str = str & ",tb3.J301805 as tb3_J301805"
        str = str & ",tb3.J301806 as tb3_J301806"
        str = str & ",tb3.J301807 as tb3_J301807"
        str = str & ",tb3.J301001 as tb3_J301001"
        str = str & ",tb3.J301002 as tb3_J301002"
        str = str & ",tb3.J301003 as tb3_J301003"
        str = str & ",tb3.J301004 as tb3_J301004"
        str = str & ",tb3.J301005 as tb3_J301005"
        str = str & ",tb3.J301006 as tb3_J301006"
        str = str & ",tb3.J301007 as tb3_J301007"
        str = str & ",tb3.J301901 as tb3_J301901"
        str = str & ",tb3.J301902 as tb3_J301902"
        str = str & ",tb3.J301903 as tb3_J301903"
        str = str & ",tb3.J301904 as tb3_J301904"
        str = str & ",tb3.J301905 as tb3_J301905"
        str = str & ",tb3.J301906 as tb3_J301906"
        str = str & ",tb3.J301907 as tb3_J301907"
        '基本情報④
        str = str & ",tb4.J401101 as tb4_J401101"
        str = str & ",tb4.J401102 as tb4_J401102"
        str = str & ",tb4.J401103 as tb4_J401103"
        str = str & ",tb4.J401104 as tb4_J401104"
        str = str & ",tb4.J401105 as tb4_J401105"
        str = str & ",tb4.J401106 as tb4_J401106"
        str = str & ",tb4.J401107 as tb4_J401107"
        str = str & ",tb4.J401201 as tb4_J401201"
        str = str & ",tb4.J401202 as tb4_J401202"
        str = str & ",tb4.J401203 as tb4_J401203"
        str = str & ",tb4.J401204 as tb4_J401204"
        str = str & ",tb4.J401205 as tb4_J401205"
        str = str & ",tb4.J401206 as tb4_J401206"
        str = str & ",tb4.J401207 as tb4_J401207"
        str = str & ",tb4.J401301 as tb4_J401301"
        str = str & ",tb4.J401302 as tb4_J401302"
        str = str & ",tb4.J401303 as tb4_J401303"
        str = str & ",tb4.J401304 as tb4_J401304"
        str = str & ",tb4.J401305 as tb4_J401305"
        str = str & ",tb4.J401306 as tb4_J401306"
        str = str & ",tb4.J401307 as tb4_J401307"
        str = str & ",tb4.J401401 as tb4_J401401"
        str = str & ",tb4.J401402 as tb4_J401402"
        str = str & ",tb4.J401403 as tb4_J401403"
        str = str & ",tb4.J401404 as tb4_J401404"
        str = str & ",tb4.J401405 as tb4_J401405"
        str = str & ",tb4.J401406 as tb4_J401406"
        str = str & ",tb4.J401407 as tb4_J401407"
        str = str & ",tb4.J401501 as tb4_J401501"
        str = str & ",tb4.J401502 as tb4_J401502"
        str = str & ",tb4.J401503 as tb4_J401503"
        str = str & ",tb4.J401504 as tb4_J401504"
        str = str & ",tb4.J401505 as tb4_J401505"
        str = str & ",tb4.J401506 as tb4_J401506"
        str = str & ",tb4.J401507 as tb4_J401507"
        str = str & ",tb4.J401701 as tb4_J401701"
        str = str & ",tb4.J401702 as tb4_J401702"
        str = str & ",tb4.J401703 as tb4_J401703"
        str = str & ",tb4.J401704 as tb4_J401704"
        str = str & ",tb4.J401705 as tb4_J401705"
        str = str & ",tb4.J401706 as tb4_J401706"
        str = str & ",tb4.J401707 as tb4_J401707"
        str = str & ",tb4.J401801 as tb4_J401801"
        str = str & ",tb4.J401802 as tb4_J401802"
        str = str & ",tb4.J401803 as tb4_J401803"
        str = str & ",tb4.J401804 as tb4_J401804"
        str = str & ",tb4.J401805 as tb4_J401805"
        str = str & ",tb4.J401806 as tb4_J401806"
        str = str & ",tb4.J401807 as tb4_J401807"
        str = str & ",tb4.J401001 as tb4_J401001"
        str = str & ",tb4.J401002 as tb4_J401002"
        str = str & ",tb4.J401003 as tb4_J401003"
        str = str & ",tb4.J401004 as tb4_J401004"
        str = str & ",tb4.J401005 as tb4_J401005"
        str = str & ",tb4.J401006 as tb4_J401006"
        str = str & ",tb4.J401007 as tb4_J401007"
        str = str & ",tb4.J401901 as tb4_J401901"
        str = str & ",tb4.J401902 as tb4_J401902"
        str = str & ",tb4.J401903 as tb4_J401903"
        str = str & ",tb4.J401904 as tb4_J401904"
        str = str & ",tb4.J401905 as tb4_J401905"
        str = str & ",tb4.J401906 as tb4_J401906"
        str = str & ",tb4.J401907 as tb4_J401907"
        '保険者情報事業概要①
        str = str & ",(select HNM from 保険者マスタ where " & _
                          " TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as HNAME"          '保険者名
        ' Like the HNM lookup above, each of these is a correlated scalar subquery on NENDO, TCD
        ' and HCD. If JISY09F22A has no matching row the column is NULL; if it has more than one,
        ' the database rejects the statement.
        str = str & ",(select J1501 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J1501"          '被保険者数
        str = str & ",(select J1502 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J1502"          '退職被保険者等
        str = str & ",(select J1503 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J1503"          '後期高齢者
        str = str & ",(select J1504 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J1504"          '６５－６９歳
        str = str & ",(select J1505 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J1505"          '６０－６４歳
        str = str & ",(select J1506 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J1506"          '被保険者数
        ' For groups 1 and 2, suffix 07 is not selected; the selected columns are 01 to 06, then
        ' 08 and 09.
        str = str & ",(select J1508 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J1508"          '被扶養者数
        str = str & ",(select J1509 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J1509"          '計
        '保険者情報事業概要②
        str = str & ",(select J2501 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J2501"          '被保険者数
        str = str & ",(select J2502 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J2502"          '退職被保険者等
        str = str & ",(select J2503 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J2503"          '後期高齢者
        str = str & ",(select J2504 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J2504"          '６５－６９歳
        str = str & ",(select J2505 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J2505"          '６０－６４歳
        str = str & ",(select J2506 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J2506"          '被保険者数
        str = str & ",(select J2508 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J2508"          '被扶養者数
        str = str & ",(select J2509 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J2509"          '計
        '保険者情報事業概要③
        str = str & ",(select J3501 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J3501"          '被保険者数
        str = str & ",(select J3502 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J3502"          '退職被保険者等
        str = str & ",(select J3503 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J3503"          '後期高齢者
        str = str & ",(select J3504 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J3504"          '６５－６９歳
        str = str & ",(select J3505 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J3505"          '６０－６４歳
        ' Groups 3 and 4 also leave out suffix 06, so only 01 to 05, 08 and 09 are selected for
        ' them.
        str = str & ",(select J3508 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J3508"          '被扶養者数
        str = str & ",(select J3509 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J3509"          '計
        '保険者情報事業概要④
        str = str & ",(select J4501 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J4501"          '被保険者数
        str = str & ",(select J4502 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J4502"          '退職被保険者等
        str = str & ",(select J4503 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J4503"          '後期高齢者
        str = str & ",(select J4504 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J4504"          '６５－６９歳
        str = str & ",(select J4505 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J4505"          '６０－６４歳
        str = str & ",(select J4508 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J4508"          '被扶養者数
        str = str & ",(select J4509 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J4509"          '計
        ' Carries no group digit and is selected once, unlike the four J?5xx groups above.
        str = str & ",(select J0151 from JISY09F22A where " & _
                          " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as J0151"          '基準超過者所属
        '和暦を求める1
        str = str & ",'" & cm.GetWareki(gﾈﾝﾄﾞ) _
                       .Replace(" ", "") & "' as Wareki"
        ' DateAdd("yyyy", n) shifts the base year-start date by whole years. Each GetWareki result
        ' has its spaces removed and is quoted as a literal column. Wareki is the base year, and
        ' Wareki1 to Wareki5 are the following five years.
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)) _
                       .Replace(" ", "") & "' as Wareki1"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)) _
                       .Replace(" ", "") & "' as Wareki2"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)) _
                       .Replace(" ", "") & "' as Wareki3"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)) _
                       .Replace(" ", "") & "' as Wareki4"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)) _
                       .Replace(" ", "") & "' as Wareki5"
        ' Wareki01 to Wareki05 label the five years before the base year, so the report can show
        ' eleven consecutive era years.
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)) _
                       .Replace(" ", "") & "' as Wareki01"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)) _
                       .Replace(" ", "") & "' as Wareki02"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)) _
                       .Replace(" ", "") & "' as Wareki03"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)) _
                       .Replace(" ", "") & "' as Wareki04"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)) _
                       .Replace(" ", "") & "' as Wareki05"
        str = str & ", hm1.TNM as hm1_TNM"
        str = str & ", hm1.HNM as hm1_HNM"
        str = str & ", tm1.TNM as tm1_TNM"
        ' The old insurer code is shown when it is positive; otherwise the current code is shown.
        ' 'FM000' pads to three digits without the leading sign space, so oldhcd 0 with hcd 7
        ' gives "007" and oldhcd 45 gives "045". If no master row matches, the ELSE branch yields
        ' NULL.
        str = str & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        str = str & ", jm1.印刷F as jm1_印刷F"
        str = str & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time of day is taken from the check timestamp, in 24-hour form.
        str = str & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' The three GENGO aliases hold the era rows covering the year start, the processing month
        ' and sDate, as matched in the joins below.
        str = str & ", gm1.GENGO as gm1_GENGO"
        str = str & ", gm1.SDATE as gm1_SDATE"
        str = str & ", gm2.GENGO as gm2_GENGO"
        str = str & ", gm2.SDATE as gm2_SDATE"
        str = str & ", gm3.GENGO as gm3_GENGO"
        str = str & ", gm3.SDATE as gm3_SDATE"
        Dim sDate As Date
        ' In VB, And binds tighter than Or. The test is therefore insurer 1 to 299, or 0, or 999,
        ' and any of these steps back three months; every other insurer steps back two. For
        ' example, HCD 150 or 0 gives three months earlier, and HCD 300 gives two. IIf evaluates
        ' both DateAdd calls before choosing.
        sDate = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                    DateAdd("m", -3, gﾈﾝｹﾞﾂ),          '担当者、課長、部長、月度に3ヶ月表示（又は０の場合は全表示）
                    DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' sDate is put in the SQL through Date's default string conversion, so the text of the
        ' stuki column follows the current thread culture's date format.
        str = str & ",'" & sDate & _
                  "' as stuki"
        '--------
        str = str & " from JISYFINP1 as tb1"
        ' Inner joins drop any tb1 row that lacks a matching row in JISYFINP2, JISYFINP3 or
        ' JISYFINP4 for the same year, prefecture and insurer.
        str = str & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        str = str & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        str = str & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        ' The left join keeps insurers that have no master row; their hm1 columns come back NULL.
        str = str & " left join 保険者マスタ as hm1 on "
        str = str & "hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        ' The prefecture master is matched on TCD alone, so every row of the report gets the same
        ' prefecture name.
        str = str & " left join 都道府県ﾏｽﾀ as tm1 on "
        str = str & "tm1.TCD = tb1.TCD"

        ' 状況Ｆのデータ件数によりキー重複となることへの対応のため一度副問合せを介する形に変更
        str = str & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on "
        ' The DIV 'J' filter sits in the ON clause, not in WHERE, so insurers with no status row
        ' still appear with NULL status columns. The GROUP BY folds only exactly identical status
        ' rows; two rows that differ in print flag or check time each produce a report row.
        str = str & "jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='" & "J" & "'"

        ' SDATE and EDATE are compared with yyyyMMdd strings. For 8-digit text, string order
        ' matches date order. A date covered by no era row gives NULLs, and one covered by two
        ' rows multiplies the result rows.
        str = str & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        str = str & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        str = str & " left join GENGO as gm3 on gm3.SDATE <= '" & sDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sDate.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with the default string form of gﾈﾝﾄﾞ, unlike the yyyyMMdd text used
        ' in the era joins. TCD is appended as a bare number.
        str = str & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                      " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        str = str & " order by "
        ' Rows are ordered by the current insurer code, not by the code shown in hm1_hcd.
        str = str & "tb1.hcd"
        ' The statement ends with a semicolon and is sent as a single command.
        str = str & ";"

        Return str
    End Function

    'メッセージボックス表示
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks so each message stays
        ' inside the single-quoted alert literal. The "\n" between them becomes a line break
        ' inside the alert.
        Dim s As String = "<script language=javascript>"
        s = s & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        s = s & "</script>"

        ' Writing during Page_Load places the script at the start of the response, before the
        ' page's own markup.
        Response.Write(s)

    End Sub


End Class
