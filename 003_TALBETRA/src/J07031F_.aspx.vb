''' <summary>
''' Builds a PDF report for the year in gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and sends it straight
''' to the browser in place of an HTML page. Page_Load reads the selection from the session entry
''' "Param" and copies it into the page fields. If that entry is missing, it redirects to the login
''' page instead. Sql_Select_Set reads those fields and builds one SELECT that joins four data
''' tables on NENDO, TCD and HCD, adding master, status and era lookups. Page_Load runs that query
''' through Db1, binds the first result table to J07031F印.rdlc as DataSet1, renders it as PDF and
''' ends the response with Response.End, while Db1.Disconnect runs in Finally. Any failure other
''' than the thread abort raised by Response.End is shown to the user through JMsgBox as a browser
''' alert.
''' </summary>
Public Class J07031F印
    Inherits System.Web.UI.Page

    Dim guserid As String                               'ユーザーID

    ''' <summary>
    ''' Limits the query to rows whose TCD equals this value. It also appears in gchkkey as at least
    ''' two digits, padded with a leading zero.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                           '都道府県コード
    ''' <summary>
    ''' Sets how far back the stuki date lies in Sql_Select_Set: 0, 1 to 299 and 999 count back
    ''' three months from gﾈﾝｹﾞﾂ, and any other value counts back two. It appears in gchkkey padded
    ''' to three digits.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                             '保険者コード
    ''' <summary>
    ''' Supplies the year and month of gchkkey, the date matched against GENGO for gm2, and the base
    ''' from which the stuki date is counted back.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Compared with NENDO in the WHERE clause and matched against GENGO for gm1; its four-digit
    ''' year opens gchkkey.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Appears in this file only as the last two digits of gchkkey; the status join filters DIV on
    ''' the fixed letter 'J' rather than on this value.
    ''' </summary>
    Dim gdiv As Integer
    Dim gmenu As String

    ''' <summary>
    ''' Copied from the session structure on every load, together with the other g-fields.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String                                   'チェック処理用キー
    ''' <summary>
    ''' An upper bound of 8 gives nine elements, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String                                'データ更新日付（初期値：空白）

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing session entry sends the user to the login page with mode=timeout.
        ' Response.Redirect with one argument ends the response, so nothing below runs for that
        ' request.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The session entry is the single source of the selection: every g-field below is
            ' refilled from it on each request, so the report always reflects what the session
            ' holds at that moment.
            pm = Session("Param")
        End If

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

        ' Concatenates fixed-width parts: year of gﾈﾝﾄﾞ, year and month of gﾈﾝｹﾞﾂ, TCD as d2, HCD
        ' as d3, gdiv as d2. Example: gﾈﾝﾄﾞ 2020-04-01, gﾈﾝｹﾞﾂ 2020-06-01, TCD 13, HCD 5, gdiv 1
        ' give "2020" & "202006" & "13" & "005" & "01" = "20202020061300501", 17 characters. A
        ' value wider than its format, such as HCD 1234, is not cut, so the key grows longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'レポートファイルパス変数
        Dim reppath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        'ローカル変数
        Dim Db1 As New OdbcDbIf                             'データベースクラス性(DB1)
        ' This empty instance is replaced by whatever ExecuteSql3 returns; the report locates its
        ' data through rds1.Name, so the DataSet's own name plays no part in binding.
        Dim Odr1 As New DataSet("DataSet1")                 'データセットのインスタンス作成
        Dim rds1 As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim strSql As String                                'SQL文作成用ワークエリア


        'データセット情報取得
        strSql = Sql_Select_Set()

        ' Connect sits inside the Try so that Finally calls Disconnect whether connecting,
        ' querying or rendering throws, and also when Response.End aborts the thread.
        Try
            'DB接続
            Db1.Connect("kokuho", "kokuho", "kokuho", -1)

            'SQL文実行
            Odr1 = Db1.ExecuteSql3(strSql, -1)

            'レポート情報の作成
            ReportViewer1.Reset()
            ' Reset returns the viewer to its defaults, so it must come before the path and data
            ' source are set, or it would clear them. The .rdlc is looked up in the application
            ' root that reppath maps to.
            ReportViewer1.LocalReport.ReportPath = reppath + "J07031F印.rdlc"

            '２．データソースをレポートにセットする。 
            'レポートデータ元の作成
            rds1.Name = "DataSet1"
            ' The name DataSet1 must match the dataset name declared in J07031F印.rdlc, or the
            ' report cannot find its data. Only the first table is bound, which holds the rows of
            ' the single SELECT, and the report's fields refer to the column aliases built in
            ' Sql_Select_Set, so renaming an alias there means changing the report too.
            rds1.Value = Odr1.Tables(0)
            'データソースをレポートにセット
            ReportViewer1.LocalReport.DataSources.Add(rds1)

            '３．レポートコンポーネントで帳票保存する
            Dim bytes As Byte()
            ' Render fills these ByRef outputs with the MIME type, encoding, file extension,
            ' stream IDs and warnings of the rendered document.
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Microsoft.Reporting.WebForms.Warning() = Nothing
            ' Renders the whole report as PDF into one in-memory byte array; passing Nothing as
            ' device information leaves the PDF settings at their defaults.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)

            'レスポンス宣言
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End sends the PDF and stops the request by raising ThreadAbortException.
            ' The first Catch below takes that exception without action, so a successful download
            ' is never followed by an error alert, while Finally still disconnects.
            Response.End()

            Odr1.Dispose()
            rds1 = Nothing
        Catch exp As System.Threading.ThreadAbortException
        Catch exp As Exception
            ' Any other exception writes an alert script naming Page_Load and the exception
            ' message. Since Page_Load then returns normally, the page's own markup is rendered
            ' after the script.
            JMsgBox("Page_Load", exp.Message)
        Finally
            'DB切断
            Db1.Disconnect()
        End Try
    End Sub

    'SQL選択文作成
    Private Function Sql_Select_Set() As String
        ' Returns the complete SELECT as one string. Every filter value is read from the page
        ' fields, so Page_Load must have filled them before this runs.
        Dim strSql As String = ""

        strSql = "select "
        ' TCD, HCD and NENDO of tb1 are the keys every join and every JISY08F32 subquery below
        ' matches on.
        strSql = strSql & " tb1.TCD as tb1_TCD"
        strSql = strSql & ",tb1.HCD as tb1_HCD"
        strSql = strSql & ",tb1.NENDO as tb1_NENDO"
        ' Each data table contributes groups of nine columns, named table number, then 01, then a
        ' group digit, then 01 to 09. Each alias gets a tb prefix, and that prefixed name is the
        ' field name the report sees.
        strSql = strSql & ",tb1.J101101 as tb1_J101101"
        strSql = strSql & ",tb1.J101102 as tb1_J101102"
        strSql = strSql & ",tb1.J101103 as tb1_J101103"
        strSql = strSql & ",tb1.J101104 as tb1_J101104"
        strSql = strSql & ",tb1.J101105 as tb1_J101105"
        strSql = strSql & ",tb1.J101106 as tb1_J101106"
        strSql = strSql & ",tb1.J101107 as tb1_J101107"
        strSql = strSql & ",tb1.J101108 as tb1_J101108"
        strSql = strSql & ",tb1.J101109 as tb1_J101109"
        strSql = strSql & ",tb1.J101201 as tb1_J101201"
        strSql = strSql & ",tb1.J101202 as tb1_J101202"
        strSql = strSql & ",tb1.J101203 as tb1_J101203"
        strSql = strSql & ",tb1.J101204 as tb1_J101204"
        strSql = strSql & ",tb1.J101205 as tb1_J101205"
        strSql = strSql & ",tb1.J101206 as tb1_J101206"
        strSql = strSql & ",tb1.J101207 as tb1_J101207"
        strSql = strSql & ",tb1.J101208 as tb1_J101208"
        strSql = strSql & ",tb1.J101209 as tb1_J101209"
        strSql = strSql & ",tb1.J101301 as tb1_J101301"
        strSql = strSql & ",tb1.J101302 as tb1_J101302"
        strSql = strSql & ",tb1.J101303 as tb1_J101303"
        strSql = strSql & ",tb1.J101304 as tb1_J101304"
        strSql = strSql & ",tb1.J101305 as tb1_J101305"
        strSql = strSql & ",tb1.J101306 as tb1_J101306"
        strSql = strSql & ",tb1.J101307 as tb1_J101307"
        strSql = strSql & ",tb1.J101308 as tb1_J101308"
        strSql = strSql & ",tb1.J101309 as tb1_J101309"
        strSql = strSql & ",tb1.J101401 as tb1_J101401"
        strSql = strSql & ",tb1.J101402 as tb1_J101402"
        strSql = strSql & ",tb1.J101403 as tb1_J101403"
        strSql = strSql & ",tb1.J101404 as tb1_J101404"
        strSql = strSql & ",tb1.J101405 as tb1_J101405"
        strSql = strSql & ",tb1.J101406 as tb1_J101406"
        strSql = strSql & ",tb1.J101407 as tb1_J101407"
        strSql = strSql & ",tb1.J101408 as tb1_J101408"
        strSql = strSql & ",tb1.J101409 as tb1_J101409"
        strSql = strSql & ",tb1.J101501 as tb1_J101501"
        strSql = strSql & ",tb1.J101502 as tb1_J101502"
        strSql = strSql & ",tb1.J101503 as tb1_J101503"
        strSql = strSql & ",tb1.J101504 as tb1_J101504"
        strSql = strSql & ",tb1.J101505 as tb1_J101505"
        strSql = strSql & ",tb1.J101506 as tb1_J101506"
        strSql = strSql & ",tb1.J101507 as tb1_J101507"
        strSql = strSql & ",tb1.J101508 as tb1_J101508"
        strSql = strSql & ",tb1.J101509 as tb1_J101509"
        strSql = strSql & ",tb1.J101601 as tb1_J101601"
        strSql = strSql & ",tb1.J101602 as tb1_J101602"
        strSql = strSql & ",tb1.J101603 as tb1_J101603"
        strSql = strSql & ",tb1.J101604 as tb1_J101604"
        strSql = strSql & ",tb1.J101605 as tb1_J101605"
        strSql = strSql & ",tb1.J101606 as tb1_J101606"
        strSql = strSql & ",tb1.J101607 as tb1_J101607"
        strSql = strSql & ",tb1.J101608 as tb1_J101608"
        strSql = strSql & ",tb1.J101609 as tb1_J101609"
        strSql = strSql & ",tb1.J101701 as tb1_J101701"
        strSql = strSql & ",tb1.J101702 as tb1_J101702"
        strSql = strSql & ",tb1.J101703 as tb1_J101703"
        strSql = strSql & ",tb1.J101704 as tb1_J101704"
        strSql = strSql & ",tb1.J101705 as tb1_J101705"
        strSql = strSql & ",tb1.J101706 as tb1_J101706"
        strSql = strSql & ",tb1.J101707 as tb1_J101707"
        strSql = strSql & ",tb1.J101708 as tb1_J101708"
        strSql = strSql & ",tb1.J101709 as tb1_J101709"
        strSql = strSql & ",tb1.J101801 as tb1_J101801"
        strSql = strSql & ",tb1.J101802 as tb1_J101802"
        strSql = strSql & ",tb1.J101803 as tb1_J101803"
        strSql = strSql & ",tb1.J101804 as tb1_J101804"
        strSql = strSql & ",tb1.J101805 as tb1_J101805"
        strSql = strSql & ",tb1.J101806 as tb1_J101806"
        strSql = strSql & ",tb1.J101807 as tb1_J101807"
        strSql = strSql & ",tb1.J101808 as tb1_J101808"
        strSql = strSql & ",tb1.J101809 as tb1_J101809"
        ' In every table the groups are listed in the order 1 to 8, then 0, then 9.
        strSql = strSql & ",tb1.J101001 as tb1_J101001"
        strSql = strSql & ",tb1.J101002 as tb1_J101002"
        strSql = strSql & ",tb1.J101003 as tb1_J101003"
        strSql = strSql & ",tb1.J101004 as tb1_J101004"
        strSql = strSql & ",tb1.J101005 as tb1_J101005"
        strSql = strSql & ",tb1.J101006 as tb1_J101006"
        strSql = strSql & ",tb1.J101007 as tb1_J101007"
        strSql = strSql & ",tb1.J101008 as tb1_J101008"
        strSql = strSql & ",tb1.J101009 as tb1_J101009"
        strSql = strSql & ",tb1.J101901 as tb1_J101901"
        strSql = strSql & ",tb1.J101902 as tb1_J101902"
        strSql = strSql & ",tb1.J101903 as tb1_J101903"
        strSql = strSql & ",tb1.J101904 as tb1_J101904"
        strSql = strSql & ",tb1.J101905 as tb1_J101905"
        strSql = strSql & ",tb1.J101906 as tb1_J101906"
        strSql = strSql & ",tb1.J101907 as tb1_J101907"
        strSql = strSql & ",tb1.J101908 as tb1_J101908"
        strSql = strSql & ",tb1.J101909 as tb1_J101909"
        ' tb2 repeats tb1's layout with ten groups of nine, 90 columns in all.
        strSql = strSql & ",tb2.J201101 as tb2_J201101"
        strSql = strSql & ",tb2.J201102 as tb2_J201102"
        strSql = strSql & ",tb2.J201103 as tb2_J201103"
        strSql = strSql & ",tb2.J201104 as tb2_J201104"
        strSql = strSql & ",tb2.J201105 as tb2_J201105"
        strSql = strSql & ",tb2.J201106 as tb2_J201106"
        strSql = strSql & ",tb2.J201107 as tb2_J201107"
        strSql = strSql & ",tb2.J201108 as tb2_J201108"
        strSql = strSql & ",tb2.J201109 as tb2_J201109"
        strSql = strSql & ",tb2.J201201 as tb2_J201201"
        strSql = strSql & ",tb2.J201202 as tb2_J201202"
        strSql = strSql & ",tb2.J201203 as tb2_J201203"
        strSql = strSql & ",tb2.J201204 as tb2_J201204"
        strSql = strSql & ",tb2.J201205 as tb2_J201205"
        strSql = strSql & ",tb2.J201206 as tb2_J201206"
        strSql = strSql & ",tb2.J201207 as tb2_J201207"
        strSql = strSql & ",tb2.J201208 as tb2_J201208"
        strSql = strSql & ",tb2.J201209 as tb2_J201209"
        strSql = strSql & ",tb2.J201301 as tb2_J201301"
        strSql = strSql & ",tb2.J201302 as tb2_J201302"
        strSql = strSql & ",tb2.J201303 as tb2_J201303"
        strSql = strSql & ",tb2.J201304 as tb2_J201304"
        strSql = strSql & ",tb2.J201305 as tb2_J201305"
        strSql = strSql & ",tb2.J201306 as tb2_J201306"
        strSql = strSql & ",tb2.J201307 as tb2_J201307"
        strSql = strSql & ",tb2.J201308 as tb2_J201308"
        strSql = strSql & ",tb2.J201309 as tb2_J201309"
        strSql = strSql & ",tb2.J201401 as tb2_J201401"
        strSql = strSql & ",tb2.J201402 as tb2_J201402"
        strSql = strSql & ",tb2.J201403 as tb2_J201403"
        strSql = strSql & ",tb2.J201404 as tb2_J201404"
        strSql = strSql & ",tb2.J201405 as tb2_J201405"
        strSql = strSql & ",tb2.J201406 as tb2_J201406"
        strSql = strSql & ",tb2.J201407 as tb2_J201407"
        strSql = strSql & ",tb2.J201408 as tb2_J201408"
        strSql = strSql & ",tb2.J201409 as tb2_J201409"
        strSql = strSql & ",tb2.J201501 as tb2_J201501"
        strSql = strSql & ",tb2.J201502 as tb2_J201502"
        strSql = strSql & ",tb2.J201503 as tb2_J201503"
        strSql = strSql & ",tb2.J201504 as tb2_J201504"
        strSql = strSql & ",tb2.J201505 as tb2_J201505"
        strSql = strSql & ",tb2.J201506 as tb2_J201506"
        strSql = strSql & ",tb2.J201507 as tb2_J201507"
        strSql = strSql & ",tb2.J201508 as tb2_J201508"
        strSql = strSql & ",tb2.J201509 as tb2_J201509"
        strSql = strSql & ",tb2.J201601 as tb2_J201601"
        strSql = strSql & ",tb2.J201602 as tb2_J201602"
        strSql = strSql & ",tb2.J201603 as tb2_J201603"
        strSql = strSql & ",tb2.J201604 as tb2_J201604"
        strSql = strSql & ",tb2.J201605 as tb2_J201605"
        strSql = strSql & ",tb2.J201606 as tb2_J201606"
        strSql = strSql & ",tb2.J201607 as tb2_J201607"
        strSql = strSql & ",tb2.J201608 as tb2_J201608"
        strSql = strSql & ",tb2.J201609 as tb2_J201609"
        strSql = strSql & ",tb2.J201701 as tb2_J201701"
        strSql = strSql & ",tb2.J201702 as tb2_J201702"
        strSql = strSql & ",tb2.J201703 as tb2_J201703"
        strSql = strSql & ",tb2.J201704 as tb2_J201704"
        strSql = strSql & ",tb2.J201705 as tb2_J201705"
        strSql = strSql & ",tb2.J201706 as tb2_J201706"
        strSql = strSql & ",tb2.J201707 as tb2_J201707"
        strSql = strSql & ",tb2.J201708 as tb2_J201708"
        strSql = strSql & ",tb2.J201709 as tb2_J201709"
        strSql = strSql & ",tb2.J201801 as tb2_J201801"
        strSql = strSql & ",tb2.J201802 as tb2_J201802"
        strSql = strSql & ",tb2.J201803 as tb2_J201803"
        strSql = strSql & ",tb2.J201804 as tb2_J201804"
        strSql = strSql & ",tb2.J201805 as tb2_J201805"
        strSql = strSql & ",tb2.J201806 as tb2_J201806"
        strSql = strSql & ",tb2.J201807 as tb2_J201807"
        strSql = strSql & ",tb2.J201808 as tb2_J201808"
        strSql = strSql & ",tb2.J201809 as tb2_J201809"
        strSql = strSql & ",tb2.J201001 as tb2_J201001"
        strSql = strSql & ",tb2.J201002 as tb2_J201002"
        strSql = strSql & ",tb2.J201003 as tb2_J201003"
        strSql = strSql & ",tb2.J201004 as tb2_J201004"
        strSql = strSql & ",tb2.J201005 as tb2_J201005"
        strSql = strSql & ",tb2.J201006 as tb2_J201006"
        strSql = strSql & ",tb2.J201007 as tb2_J201007"
        strSql = strSql & ",tb2.J201008 as tb2_J201008"
        strSql = strSql & ",tb2.J201009 as tb2_J201009"
        strSql = strSql & ",tb2.J201901 as tb2_J201901"
        strSql = strSql & ",tb2.J201902 as tb2_J201902"
        strSql = strSql & ",tb2.J201903 as tb2_J201903"
        strSql = strSql & ",tb2.J201904 as tb2_J201904"
        strSql = strSql & ",tb2.J201905 as tb2_J201905"
        strSql = strSql & ",tb2.J201906 as tb2_J201906"
        strSql = strSql & ",tb2.J201907 as tb2_J201907"
        strSql = strSql & ",tb2.J201908 as tb2_J201908"
        strSql = strSql & ",tb2.J201909 as tb2_J201909"
        ' tb3 has nine groups, 81 columns in all.
        strSql = strSql & ",tb3.J301101 as tb3_J301101"
        strSql = strSql & ",tb3.J301102 as tb3_J301102"
        strSql = strSql & ",tb3.J301103 as tb3_J301103"
        strSql = strSql & ",tb3.J301104 as tb3_J301104"
        strSql = strSql & ",tb3.J301105 as tb3_J301105"
        strSql = strSql & ",tb3.J301106 as tb3_J301106"
        strSql = strSql & ",tb3.J301107 as tb3_J301107"
        strSql = strSql & ",tb3.J301108 as tb3_J301108"
        strSql = strSql & ",tb3.J301109 as tb3_J301109"
        strSql = strSql & ",tb3.J301201 as tb3_J301201"
        strSql = strSql & ",tb3.J301202 as tb3_J301202"
        strSql = strSql & ",tb3.J301203 as tb3_J301203"
        strSql = strSql & ",tb3.J301204 as tb3_J301204"
        strSql = strSql & ",tb3.J301205 as tb3_J301205"
        strSql = strSql & ",tb3.J301206 as tb3_J301206"
        strSql = strSql & ",tb3.J301207 as tb3_J301207"
        strSql = strSql & ",tb3.J301208 as tb3_J301208"
        strSql = strSql & ",tb3.J301209 as tb3_J301209"
        strSql = strSql & ",tb3.J301301 as tb3_J301301"
        strSql = strSql & ",tb3.J301302 as tb3_J301302"
        strSql = strSql & ",tb3.J301303 as tb3_J301303"
        strSql = strSql & ",tb3.J301304 as tb3_J301304"
        strSql = strSql & ",tb3.J301305 as tb3_J301305"
        strSql = strSql & ",tb3.J301306 as tb3_J301306"
        strSql = strSql & ",tb3.J301307 as tb3_J301307"
        strSql = strSql & ",tb3.J301308 as tb3_J301308"
        strSql = strSql & ",tb3.J301309 as tb3_J301309"
        strSql = strSql & ",tb3.J301401 as tb3_J301401"
        strSql = strSql & ",tb3.J301402 as tb3_J301402"
        strSql = strSql & ",tb3.J301403 as tb3_J301403"
        strSql = strSql & ",tb3.J301404 as tb3_J301404"
        strSql = strSql & ",tb3.J301405 as tb3_J301405"
        strSql = strSql & ",tb3.J301406 as tb3_J301406"
        strSql = strSql & ",tb3.J301407 as tb3_J301407"
        strSql = strSql & ",tb3.J301408 as tb3_J301408"
        strSql = strSql & ",tb3.J301409 as tb3_J301409"
        strSql = strSql & ",tb3.J301501 as tb3_J301501"
        strSql = strSql & ",tb3.J301502 as tb3_J301502"
        strSql = strSql & ",tb3.J301503 as tb3_J301503"
        strSql = strSql & ",tb3.J301504 as tb3_J301504"
        strSql = strSql & ",tb3.J301505 as tb3_J301505"
        strSql = strSql & ",tb3.J301506 as tb3_J301506"
        strSql = strSql & ",tb3.J301507 as tb3_J301507"
        strSql = strSql & ",tb3.J301508 as tb3_J301508"
        strSql = strSql & ",tb3.J301509 as tb3_J301509"
        ' Unlike tb1 and tb2, tb3 has no group 6: J301509 is followed directly by J301701.
        strSql = strSql & ",tb3.J301701 as tb3_J301701"
        strSql = strSql & ",tb3.J301702 as tb3_J301702"
        strSql = strSql & ",tb3.J301703 as tb3_J301703"
        strSql = strSql & ",tb3.J301704 as tb3_J301704"
        strSql = strSql & ",tb3.J301705 as tb3_J301705"
        strSql = strSql & ",tb3.J301706 as tb3_J301706"
        strSql = strSql & ",tb3.J301707 as tb3_J301707"
        strSql = strSql & ",tb3.J301708 as tb3_J301708"
        strSql = strSql & ",tb3.J301709 as tb3_J301709"
        strSql = strSql & ",tb3.J301801 as tb3_J301801"
        strSql = strSql & ",tb3.J301802 as tb3_J301802"
        strSql = strSql & ",tb3.J301803 as tb3_J301803"
        strSql = strSql & ",tb3.J301804 as tb3_J301804"
        strSql = strSql & ",tb3.J301805 as tb3_J301805"
        strSql = strSql & ",tb3.J301806 as tb3_J301806"
        strSql = strSql & ",tb3.J301807 as tb3_J301807"
        strSql = strSql & ",tb3.J301808 as tb3_J301808"
        strSql = strSql & ",tb3.J301809 as tb3_J301809"
        strSql = strSql & ",tb3.J301001 as tb3_J301001"
        strSql = strSql & ",tb3.J301002 as tb3_J301002"
        strSql = strSql & ",tb3.J301003 as tb3_J301003"
        strSql = strSql & ",tb3.J301004 as tb3_J301004"
        strSql = strSql & ",tb3.J301005 as tb3_J301005"
        strSql = strSql & ",tb3.J301006 as tb3_J301006"
        strSql = strSql & ",tb3.J301007 as tb3_J301007"
        strSql = strSql & ",tb3.J301008 as tb3_J301008"
        strSql = strSql & ",tb3.J301009 as tb3_J301009"
        strSql = strSql & ",tb3.J301901 as tb3_J301901"
        strSql = strSql & ",tb3.J301902 as tb3_J301902"
        strSql = strSql & ",tb3.J301903 as tb3_J301903"
        strSql = strSql & ",tb3.J301904 as tb3_J301904"
        strSql = strSql & ",tb3.J301905 as tb3_J301905"
        strSql = strSql & ",tb3.J301906 as tb3_J301906"
        strSql = strSql & ",tb3.J301907 as tb3_J301907"
        strSql = strSql & ",tb3.J301908 as tb3_J301908"
        strSql = strSql & ",tb3.J301909 as tb3_J301909"
        ' tb4 follows tb3's layout, 81 columns.
        strSql = strSql & ",tb4.J401101 as tb4_J401101"
        strSql = strSql & ",tb4.J401102 as tb4_J401102"
        strSql = strSql & ",tb4.J401103 as tb4_J401103"
        strSql = strSql & ",tb4.J401104 as tb4_J401104"
        strSql = strSql & ",tb4.J401105 as tb4_J401105"
        strSql = strSql & ",tb4.J401106 as tb4_J401106"
        strSql = strSql & ",tb4.J401107 as tb4_J401107"
        strSql = strSql & ",tb4.J401108 as tb4_J401108"
        strSql = strSql & ",tb4.J401109 as tb4_J401109"
        strSql = strSql & ",tb4.J401201 as tb4_J401201"
        strSql = strSql & ",tb4.J401202 as tb4_J401202"
        strSql = strSql & ",tb4.J401203 as tb4_J401203"
        strSql = strSql & ",tb4.J401204 as tb4_J401204"
        strSql = strSql & ",tb4.J401205 as tb4_J401205"
        strSql = strSql & ",tb4.J401206 as tb4_J401206"
        strSql = strSql & ",tb4.J401207 as tb4_J401207"
        strSql = strSql & ",tb4.J401208 as tb4_J401208"
        strSql = strSql & ",tb4.J401209 as tb4_J401209"
        strSql = strSql & ",tb4.J401301 as tb4_J401301"
        strSql = strSql & ",tb4.J401302 as tb4_J401302"
        strSql = strSql & ",tb4.J401303 as tb4_J401303"
        strSql = strSql & ",tb4.J401304 as tb4_J401304"
        strSql = strSql & ",tb4.J401305 as tb4_J401305"
        strSql = strSql & ",tb4.J401306 as tb4_J401306"
        strSql = strSql & ",tb4.J401307 as tb4_J401307"
        strSql = strSql & ",tb4.J401308 as tb4_J401308"
        strSql = strSql & ",tb4.J401309 as tb4_J401309"
        strSql = strSql & ",tb4.J401401 as tb4_J401401"
        strSql = strSql & ",tb4.J401402 as tb4_J401402"
        strSql = strSql & ",tb4.J401403 as tb4_J401403"
        strSql = strSql & ",tb4.J401404 as tb4_J401404"
        strSql = strSql & ",tb4.J401405 as tb4_J401405"
        strSql = strSql & ",tb4.J401406 as tb4_J401406"
        strSql = strSql & ",tb4.J401407 as tb4_J401407"
        strSql = strSql & ",tb4.J401408 as tb4_J401408"
        strSql = strSql & ",tb4.J401409 as tb4_J401409"
        strSql = strSql & ",tb4.J401501 as tb4_J401501"
        strSql = strSql & ",tb4.J401502 as tb4_J401502"
        strSql = strSql & ",tb4.J401503 as tb4_J401503"
        strSql = strSql & ",tb4.J401504 as tb4_J401504"
        strSql = strSql & ",tb4.J401505 as tb4_J401505"
        strSql = strSql & ",tb4.J401506 as tb4_J401506"
        strSql = strSql & ",tb4.J401507 as tb4_J401507"
        strSql = strSql & ",tb4.J401508 as tb4_J401508"
        strSql = strSql & ",tb4.J401509 as tb4_J401509"
        ' tb4 also has no group 6 after J401509.
        strSql = strSql & ",tb4.J401701 as tb4_J401701"
        strSql = strSql & ",tb4.J401702 as tb4_J401702"
        strSql = strSql & ",tb4.J401703 as tb4_J401703"
        strSql = strSql & ",tb4.J401704 as tb4_J401704"
        strSql = strSql & ",tb4.J401705 as tb4_J401705"
        strSql = strSql & ",tb4.J401706 as tb4_J401706"
        strSql = strSql & ",tb4.J401707 as tb4_J401707"
        strSql = strSql & ",tb4.J401708 as tb4_J401708"
        strSql = strSql & ",tb4.J401709 as tb4_J401709"
        strSql = strSql & ",tb4.J401801 as tb4_J401801"
        strSql = strSql & ",tb4.J401802 as tb4_J401802"
        strSql = strSql & ",tb4.J401803 as tb4_J401803"
        strSql = strSql & ",tb4.J401804 as tb4_J401804"
        strSql = strSql & ",tb4.J401805 as tb4_J401805"
        strSql = strSql & ",tb4.J401806 as tb4_J401806"
        strSql = strSql & ",tb4.J401807 as tb4_J401807"
        strSql = strSql & ",tb4.J401808 as tb4_J401808"
        strSql = strSql & ",tb4.J401809 as tb4_J401809"
        strSql = strSql & ",tb4.J401001 as tb4_J401001"
        strSql = strSql & ",tb4.J401002 as tb4_J401002"
        strSql = strSql & ",tb4.J401003 as tb4_J401003"
        strSql = strSql & ",tb4.J401004 as tb4_J401004"
        strSql = strSql & ",tb4.J401005 as tb4_J401005"
        strSql = strSql & ",tb4.J401006 as tb4_J401006"
        strSql = strSql & ",tb4.J401007 as tb4_J401007"
        strSql = strSql & ",tb4.J401008 as tb4_J401008"
        strSql = strSql & ",tb4.J401009 as tb4_J401009"
        strSql = strSql & ",tb4.J401901 as tb4_J401901"
        strSql = strSql & ",tb4.J401902 as tb4_J401902"
        strSql = strSql & ",tb4.J401903 as tb4_J401903"
        strSql = strSql & ",tb4.J401904 as tb4_J401904"
        strSql = strSql & ",tb4.J401905 as tb4_J401905"
        strSql = strSql & ",tb4.J401906 as tb4_J401906"
        strSql = strSql & ",tb4.J401907 as tb4_J401907"
        strSql = strSql & ",tb4.J401908 as tb4_J401908"
        strSql = strSql & ",tb4.J401909 as tb4_J401909"
        ' Each value comes from a separate scalar subquery on JISY08F32, matched on tb1's NENDO,
        ' TCD and HCD. It is NULL when no row matches, and the statement fails if more than one
        ' row matches, because a scalar subquery may return at most one row. These aliases carry
        ' no table prefix.
        strSql = strSql & ",(select J1501 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1501"
        strSql = strSql & ",(select J1502 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1502"
        strSql = strSql & ",(select J1503 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1503"
        strSql = strSql & ",(select J1504 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1504"
        strSql = strSql & ",(select J1505 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1505"
        strSql = strSql & ",(select J1506 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1506"
        strSql = strSql & ",(select J1508 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1508"
        strSql = strSql & ",(select J1509 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1509"
        ' Groups run 15, 35, 25, 45 in that order. J15 and J25 take 01 to 06 plus 08 and 09, while
        ' J35 and J45 take 01 to 05 plus 08 and 09, for 31 subquery columns with J0151.
        strSql = strSql & ",(select J3501 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3501"
        strSql = strSql & ",(select J3502 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3502"
        strSql = strSql & ",(select J3503 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3503"
        strSql = strSql & ",(select J3504 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3504"
        strSql = strSql & ",(select J3505 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3505"
        strSql = strSql & ",(select J3508 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3508"
        strSql = strSql & ",(select J3509 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3509"
        strSql = strSql & ",(select J2501 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2501"
        strSql = strSql & ",(select J2502 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2502"
        strSql = strSql & ",(select J2503 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2503"
        strSql = strSql & ",(select J2504 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2504"
        strSql = strSql & ",(select J2505 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2505"
        strSql = strSql & ",(select J2506 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2506"
        strSql = strSql & ",(select J2508 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2508"
        strSql = strSql & ",(select J2509 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2509"
        strSql = strSql & ",(select J4501 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4501"
        strSql = strSql & ",(select J4502 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4502"
        strSql = strSql & ",(select J4503 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4503"
        strSql = strSql & ",(select J4504 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4504"
        strSql = strSql & ",(select J4505 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4505"
        strSql = strSql & ",(select J4508 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4508"
        strSql = strSql & ",(select J4509 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4509"
        strSql = strSql & ",(select J0151 from JISY08F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J0151"
        ' Because hm1 and tm1 are left joins, these names are NULL when no master row matches, and
        ' the data row still appears.
        strSql = strSql & ", hm1.TNM as hm1_TNM"
        strSql = strSql & ", hm1.HNM as hm1_HNM"
        strSql = strSql & ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is above zero, otherwise hcd, as three digits with no padding blank
        ' from FM. For example, oldhcd 12 gives '012'. With oldhcd 0 or NULL and hcd 7, the result
        ' is '007', because NULL > 0 is not true and falls to the else branch.
        strSql = strSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The jm1 columns are NULL when 状況F has no row with DIV 'J' for this NENDO, TCD and HCD.
        strSql = strSql & ", jm1.印刷F as jm1_印刷F"
        strSql = strSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is returned as text in 24-hour HH:MI:SS form, for example 14:05:09.
        strSql = strSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 give the GENGO row whose SDATE to EDATE span contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' the stuki date respectively.
        strSql = strSql & ", gm1.GENGO as gm1_GENGO"
        strSql = strSql & ", gm1.SDATE as gm1_SDATE"
        strSql = strSql & ", gm2.GENGO as gm2_GENGO"
        strSql = strSql & ", gm2.SDATE as gm2_SDATE"
        strSql = strSql & ", gm3.GENGO as gm3_GENGO"
        strSql = strSql & ", gm3.SDATE as gm3_SDATE"


        '月遅れ取扱い
        Dim gstukiF3 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' VB's And binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999. For example,
        ' with gﾈﾝｹﾞﾂ 2021-06-01, HCD 150 gives 2021-03-01 and HCD 300 gives 2021-04-01. The
        ' literal here uses VB's default Date-to-String conversion, so its text follows the
        ' server's culture, unlike the yyyyMMdd forms in the GENGO joins.
        strSql = strSql & ",'" & gstukiF3 & "' as stuki"

        ' tb1 is the driving table; the WHERE and ORDER BY below refer only to its columns.
        strSql = strSql & " from JISYFINP1 as tb1"
        ' The inner joins keep a tb1 row only when tb2, tb3 and tb4 each have a row with the same
        ' NENDO, TCD and HCD; a gap in any of them drops that row from the report.
        strSql = strSql & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSql = strSql & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSql = strSql & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' The match uses TCD and HCD only, not NENDO; if several master rows match, each data row
        ' repeats once per match.
        strSql = strSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' Matches on TCD alone, so every row of one report gets the same tm1_TNM.
        strSql = strSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column acts as DISTINCT. Keeping DIV='J' in the ON clause
        ' rather than in WHERE keeps tb1 rows that have no status row. If several distinct 印刷F or
        ' check date and time combinations exist for one key, the row repeats for each one.
        strSql = strSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' These joins use no tb1 column, so the matching era row is attached to every data row.
        ' The dates are written as yyyyMMdd strings, which sort the same way as the dates they
        ' stand for. For example, 2019-04-01 becomes '20190401'.
        strSql = strSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql = strSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 is matched on the same stuki date that the select list returns as a column.
        strSql = strSql & " left join GENGO as gm3 on gm3.SDATE <= '" & gstukiF3.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & gstukiF3.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with gﾈﾝﾄﾞ's default Date-to-String text, while TCD is inserted as a
        ' bare integer.
        strSql = strSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSql = strSql & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Sorts on tb1's raw HCD, not on the hm1_hcd display value, so a row shown with its oldhcd
        ' stays in its HCD position.
        strSql = strSql & " order by tb1.hcd"

        ' The statement is closed with a semicolon before it is handed to ExecuteSql3.
        strSql = strSql & ";"

        ' Assigning to the function name sets the return value; the function has a single exit at
        ' the end.
        Sql_Select_Set = strSql
    End Function

    ''' <summary>
    ''' Writes an inline script that shows pMsg1 and pMsg2 on two lines of one alert. The \n is a
    ''' JavaScript escape inside the single-quoted string; both arguments are JavaScript-encoded, so
    ''' a quote or line break in them cannot end it.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strMsg As String
        strMsg = "<script language=javascript>"
        strMsg = strMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strMsg = strMsg & "</script>"

        ' The script is written into the same response as the page. When reached from Page_Load's
        ' Catch, it comes before the page's rendered markup, and the browser runs it while
        ' parsing.
        Response.Write(strMsg)
    End Sub
End Class
