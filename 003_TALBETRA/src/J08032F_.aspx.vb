' On each load, the page reads the caller's parameters from session state, builds one SQL select
' for a fiscal year and prefecture, runs it over ODBC, and sends the result to the browser as a
' PDF rendered from a local RDLC report. Page_Load copies the session values into fields, then
' calls Sql_Select_Set, which reads those fields to build the query text. The first table of the
' returned DataSet becomes the report's only data source. Response.End finishes the request by
' raising ThreadAbortException, which is caught and ignored. Any other error is shown through
' JMsgBox as a browser alert, and the connection is closed in every case.
Imports System.Threading

Public Class J08032F印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are a per-request copy of the session parameter set. Sql_Select_Set reads
    ''' gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so Page_Load must fill them before the query
    ''' is built.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Used here only for GetWareki, which turns a date into the era-style year text placed in the
    ''' report headings.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as an empty parameter set and is replaced by the session value in Page_Load.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' With no parameter set in session the login page is opened in timeout mode.
        ' Response.Redirect with one argument ends the response, so the code that reads pm does
        ' not run on this path.
        If (Session("Param") Is Nothing) Then
            '//タイムアウト時
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        ' Each parameter is copied into a page field so that the query builder can read it without
        ' going back to the session.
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

        '***************************************************************************************************
        ' DBオープン
        Dim sqlstr As String
        ' Key layout: the four-digit year of gﾈﾝﾄﾞ, then the year and month of gﾈﾝｹﾞﾂ, then the
        ' prefecture number padded to 2 digits, the insurer number padded to 3 and gdiv padded to
        ' 2. For example, prefecture 5, insurer 12 and div 1 add "05", "012" and "01", giving 17
        ' characters in all.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        ' Physical folder of the application root. The report definition file is looked up
        ' directly under it.
        Dim strPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        ' Created outside the Try so that the Finally block can always reach it to disconnect.
        Dim db As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource

        ' SQL文実行
        sqlstr = Sql_Select_Set()

        Try
            ' Opened inside the Try, so a failed connect goes to the general Catch and still
            ' reaches Disconnect in Finally.
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Only Tables(0) of the returned set is used; it holds one row per insurer that has
            ' data in all four source tables.
            ds = db.ExecuteSql3(sqlstr, -1)
            ' Reset clears any earlier report state on the viewer before the path and data source
            ' are set for this request.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = strPath & "J08032F印.rdlc"
            ' The name must match the dataset name declared inside the RDLC file, or the report's
            ' fields will not bind to this table.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)
            ' ﾚﾎﾟｰﾄﾋﾞｭｰｱｰPDF出力
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The rendered bytes are written straight into the response with a PDF content type,
            ' so the browser gets a document and not the page markup.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by throwing ThreadAbortException. The first Catch
            ' swallows it, and Finally still closes the database connection.
            Response.End()

            '***************************************************************************************************
            ds.Dispose()
            rds = Nothing

        Catch exTh As ThreadAbortException
            '  何もしない
        Catch ex As Exception
            ' Any other failure, whether in the connection, the query or rendering, is sent to the
            ' client as a script alert that holds the method name and the exception message.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs after the normal end, after the swallowed abort and after errors alike, so the
            ' ODBC connection is released on every path.
            db.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Returns the full SELECT text as one string. Every column is aliased with its table prefix,
    ''' such as tb1_J101101, and the RDLC report binds to these aliases, so renaming or dropping an
    ''' alias breaks the report. Each measure is fetched as a block of seven columns with suffixes
    ''' 01 to 07. The four data tables are matched on NENDO, TCD and HCD. Values from the page
    ''' fields are written into the text as literals rather than passed as parameters.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strsql As String

        strsql = ""
        strsql = "select "
        ' The key columns shared by all four data tables; the joins and the WHERE clause use them.
        strsql = strsql & " tb1.TCD as tb1_TCD"
        strsql = strsql & ",tb1.HCD as tb1_HCD"
        strsql = strsql & ",tb1.NENDO as tb1_NENDO"

        strsql = strsql & ",tb1.J101101 as tb1_J101101"        '前々年度か比較
        strsql = strsql & ",tb1.J101102 as tb1_J101102"
        strsql = strsql & ",tb1.J101103 as tb1_J101103"
        strsql = strsql & ",tb1.J101104 as tb1_J101104"
        strsql = strsql & ",tb1.J101105 as tb1_J101105"
        strsql = strsql & ",tb1.J101106 as tb1_J101106"
        strsql = strsql & ",tb1.J101107 as tb1_J101107"

        strsql = strsql & ",tb1.J101201 as tb1_J101201"        '前年度比較
        strsql = strsql & ",tb1.J101202 as tb1_J101202"
        strsql = strsql & ",tb1.J101203 as tb1_J101203"
        strsql = strsql & ",tb1.J101204 as tb1_J101204"
        strsql = strsql & ",tb1.J101205 as tb1_J101205"
        strsql = strsql & ",tb1.J101206 as tb1_J101206"
        strsql = strsql & ",tb1.J101207 as tb1_J101207"
        strsql = strsql & ",tb1.J101301 as tb1_J101301"        '当年度比較
        strsql = strsql & ",tb1.J101302 as tb1_J101302"
        strsql = strsql & ",tb1.J101303 as tb1_J101303"
        strsql = strsql & ",tb1.J101304 as tb1_J101304"
        strsql = strsql & ",tb1.J101305 as tb1_J101305"
        strsql = strsql & ",tb1.J101306 as tb1_J101306"
        strsql = strsql & ",tb1.J101307 as tb1_J101307"

        strsql = strsql & ",tb1.J101401 as tb1_J101401"       '対象者数
        strsql = strsql & ",tb1.J101402 as tb1_J101402"
        strsql = strsql & ",tb1.J101403 as tb1_J101403"
        strsql = strsql & ",tb1.J101404 as tb1_J101404"
        strsql = strsql & ",tb1.J101405 as tb1_J101405"
        strsql = strsql & ",tb1.J101406 as tb1_J101406"
        strsql = strsql & ",tb1.J101407 as tb1_J101407"

        strsql = strsql & ",tb1.J101501 as tb1_J101501"      '特定健診対象者数
        strsql = strsql & ",tb1.J101502 as tb1_J101502"
        strsql = strsql & ",tb1.J101503 as tb1_J101503"
        strsql = strsql & ",tb1.J101504 as tb1_J101504"
        strsql = strsql & ",tb1.J101505 as tb1_J101505"
        strsql = strsql & ",tb1.J101506 as tb1_J101506"
        strsql = strsql & ",tb1.J101507 as tb1_J101507"

        strsql = strsql & ",tb1.J101601 as tb1_J101601"      '特定健診受診者数
        strsql = strsql & ",tb1.J101602 as tb1_J101602"
        strsql = strsql & ",tb1.J101603 as tb1_J101603"
        strsql = strsql & ",tb1.J101604 as tb1_J101604"
        strsql = strsql & ",tb1.J101605 as tb1_J101605"
        strsql = strsql & ",tb1.J101606 as tb1_J101606"
        strsql = strsql & ",tb1.J101607 as tb1_J101607"

        strsql = strsql & ",tb1.J101701 as tb1_J101701"       '特定健診受診率
        strsql = strsql & ",tb1.J101702 as tb1_J101702"
        strsql = strsql & ",tb1.J101703 as tb1_J101703"
        strsql = strsql & ",tb1.J101704 as tb1_J101704"
        strsql = strsql & ",tb1.J101705 as tb1_J101705"
        strsql = strsql & ",tb1.J101706 as tb1_J101706"
        strsql = strsql & ",tb1.J101707 as tb1_J101707"

        strsql = strsql & ",tb1.J101801 as tb1_J101801"       '対象者に占める特定健診対象者の割合
        strsql = strsql & ",tb1.J101802 as tb1_J101802"
        strsql = strsql & ",tb1.J101803 as tb1_J101803"
        strsql = strsql & ",tb1.J101804 as tb1_J101804"
        strsql = strsql & ",tb1.J101805 as tb1_J101805"
        strsql = strsql & ",tb1.J101806 as tb1_J101806"
        strsql = strsql & ",tb1.J101807 as tb1_J101807"

        strsql = strsql & ",tb1.J101001 as tb1_J101001"       '当年度中（１～４月２０日）
        strsql = strsql & ",tb1.J101002 as tb1_J101002"
        strsql = strsql & ",tb1.J101003 as tb1_J101003"
        strsql = strsql & ",tb1.J101004 as tb1_J101004"
        strsql = strsql & ",tb1.J101005 as tb1_J101005"
        strsql = strsql & ",tb1.J101006 as tb1_J101006"
        strsql = strsql & ",tb1.J101007 as tb1_J101007"

        strsql = strsql & ",tb1.J101901 as tb1_J101901"      '前年度比較
        strsql = strsql & ",tb1.J101902 as tb1_J101902"
        strsql = strsql & ",tb1.J101903 as tb1_J101903"
        strsql = strsql & ",tb1.J101904 as tb1_J101904"
        strsql = strsql & ",tb1.J101905 as tb1_J101905"
        strsql = strsql & ",tb1.J101906 as tb1_J101906"
        strsql = strsql & ",tb1.J101907 as tb1_J101907"


        '制度改正時処理
        strsql = strsql & ",tb2.J201101 as tb2_J201101"       '肥満度
        ' Within each tb2 group, as in tb1, the last two digits run from 01 to 07, and every group
        ' must keep all seven aliases for the report.
        strsql = strsql & ",tb2.J201102 as tb2_J201102"
        strsql = strsql & ",tb2.J201103 as tb2_J201103"
        strsql = strsql & ",tb2.J201104 as tb2_J201104"
        strsql = strsql & ",tb2.J201105 as tb2_J201105"
        strsql = strsql & ",tb2.J201106 as tb2_J201106"
        strsql = strsql & ",tb2.J201107 as tb2_J201107"
        strsql = strsql & ",tb2.J201201 as tb2_J201201"      '血圧
        strsql = strsql & ",tb2.J201202 as tb2_J201202"
        strsql = strsql & ",tb2.J201203 as tb2_J201203"
        strsql = strsql & ",tb2.J201204 as tb2_J201204"
        strsql = strsql & ",tb2.J201205 as tb2_J201205"
        strsql = strsql & ",tb2.J201206 as tb2_J201206"
        strsql = strsql & ",tb2.J201207 as tb2_J201207"
        strsql = strsql & ",tb2.J201301 as tb2_J201301"      '中性脂肪
        strsql = strsql & ",tb2.J201302 as tb2_J201302"
        strsql = strsql & ",tb2.J201303 as tb2_J201303"
        strsql = strsql & ",tb2.J201304 as tb2_J201304"
        strsql = strsql & ",tb2.J201305 as tb2_J201305"
        strsql = strsql & ",tb2.J201306 as tb2_J201306"
        strsql = strsql & ",tb2.J201307 as tb2_J201307"
        strsql = strsql & ",tb2.J201401 as tb2_J201401"      'HDLコレステロール
        strsql = strsql & ",tb2.J201402 as tb2_J201402"
        strsql = strsql & ",tb2.J201403 as tb2_J201403"
        strsql = strsql & ",tb2.J201404 as tb2_J201404"
        strsql = strsql & ",tb2.J201405 as tb2_J201405"
        strsql = strsql & ",tb2.J201406 as tb2_J201406"
        strsql = strsql & ",tb2.J201407 as tb2_J201407"
        strsql = strsql & ",tb2.J201501 as tb2_J201501"   'LDLコレステロール/Non-HDLコレステロール
        strsql = strsql & ",tb2.J201502 as tb2_J201502"
        strsql = strsql & ",tb2.J201503 as tb2_J201503"
        strsql = strsql & ",tb2.J201504 as tb2_J201504"
        strsql = strsql & ",tb2.J201505 as tb2_J201505"
        strsql = strsql & ",tb2.J201506 as tb2_J201506"
        strsql = strsql & ",tb2.J201507 as tb2_J201507"

        ' This group has no label of its own but follows the same seven-column pattern as the
        ' others.
        strsql = strsql & ",tb2.J201601 as tb2_J201601"
        strsql = strsql & ",tb2.J201602 as tb2_J201602"
        strsql = strsql & ",tb2.J201603 as tb2_J201603"
        strsql = strsql & ",tb2.J201604 as tb2_J201604"
        strsql = strsql & ",tb2.J201605 as tb2_J201605"
        strsql = strsql & ",tb2.J201606 as tb2_J201606"
        strsql = strsql & ",tb2.J201607 as tb2_J201607"

        strsql = strsql & ",tb2.J201701 as tb2_J201701"     '空腹時血糖
        strsql = strsql & ",tb2.J201702 as tb2_J201702"
        strsql = strsql & ",tb2.J201703 as tb2_J201703"
        strsql = strsql & ",tb2.J201704 as tb2_J201704"
        strsql = strsql & ",tb2.J201705 as tb2_J201705"
        strsql = strsql & ",tb2.J201706 as tb2_J201706"
        strsql = strsql & ",tb2.J201707 as tb2_J201707"
        strsql = strsql & ",tb2.J201801 as tb2_J201801"    'HbA1c
        strsql = strsql & ",tb2.J201802 as tb2_J201802"
        strsql = strsql & ",tb2.J201803 as tb2_J201803"
        strsql = strsql & ",tb2.J201804 as tb2_J201804"
        strsql = strsql & ",tb2.J201805 as tb2_J201805"
        strsql = strsql & ",tb2.J201806 as tb2_J201806"
        strsql = strsql & ",tb2.J201807 as tb2_J201807"
        strsql = strsql & ",tb2.J201001 as tb2_J201001"    '随時血糖
        strsql = strsql & ",tb2.J201002 as tb2_J201002"
        strsql = strsql & ",tb2.J201003 as tb2_J201003"
        strsql = strsql & ",tb2.J201004 as tb2_J201004"
        strsql = strsql & ",tb2.J201005 as tb2_J201005"
        strsql = strsql & ",tb2.J201006 as tb2_J201006"
        strsql = strsql & ",tb2.J201007 as tb2_J201007"

        strsql = strsql & ",tb2.J201901 as tb2_J201901"     '高齢者の医療の確保に関する法律（順次）
        strsql = strsql & ",tb2.J201902 as tb2_J201902"
        strsql = strsql & ",tb2.J201903 as tb2_J201903"
        strsql = strsql & ",tb2.J201904 as tb2_J201904"
        strsql = strsql & ",tb2.J201905 as tb2_J201905"
        strsql = strsql & ",tb2.J201906 as tb2_J201906"
        strsql = strsql & ",tb2.J201907 as tb2_J201907"


        ' In the tb3 list the blocks run 1, 2, 3, 4, 5, 7, 8, 0, 9. There is no 6 block, unlike
        ' tb1 and tb2.
        strsql = strsql & ",tb3.J301101 as tb3_J301101"     '特定健康診査の結果分析
        strsql = strsql & ",tb3.J301102 as tb3_J301102"
        strsql = strsql & ",tb3.J301103 as tb3_J301103"
        strsql = strsql & ",tb3.J301104 as tb3_J301104"
        strsql = strsql & ",tb3.J301105 as tb3_J301105"
        strsql = strsql & ",tb3.J301106 as tb3_J301106"
        strsql = strsql & ",tb3.J301107 as tb3_J301107"
        strsql = strsql & ",tb3.J301201 as tb3_J301201"
        strsql = strsql & ",tb3.J301202 as tb3_J301202"
        strsql = strsql & ",tb3.J301203 as tb3_J301203"
        strsql = strsql & ",tb3.J301204 as tb3_J301204"
        strsql = strsql & ",tb3.J301205 as tb3_J301205"
        strsql = strsql & ",tb3.J301206 as tb3_J301206"
        strsql = strsql & ",tb3.J301207 as tb3_J301207"
        strsql = strsql & ",tb3.J301301 as tb3_J301301"
        strsql = strsql & ",tb3.J301302 as tb3_J301302"
        strsql = strsql & ",tb3.J301303 as tb3_J301303"
        strsql = strsql & ",tb3.J301304 as tb3_J301304"
        strsql = strsql & ",tb3.J301305 as tb3_J301305"
        strsql = strsql & ",tb3.J301306 as tb3_J301306"
        strsql = strsql & ",tb3.J301307 as tb3_J301307"
        strsql = strsql & ",tb3.J301401 as tb3_J301401"
        strsql = strsql & ",tb3.J301402 as tb3_J301402"
        strsql = strsql & ",tb3.J301403 as tb3_J301403"
        strsql = strsql & ",tb3.J301404 as tb3_J301404"
        strsql = strsql & ",tb3.J301405 as tb3_J301405"
        strsql = strsql & ",tb3.J301406 as tb3_J301406"
        strsql = strsql & ",tb3.J301407 as tb3_J301407"
        strsql = strsql & ",tb3.J301501 as tb3_J301501"
        strsql = strsql & ",tb3.J301502 as tb3_J301502"
        strsql = strsql & ",tb3.J301503 as tb3_J301503"
        strsql = strsql & ",tb3.J301504 as tb3_J301504"
        strsql = strsql & ",tb3.J301505 as tb3_J301505"
        strsql = strsql & ",tb3.J301506 as tb3_J301506"
        strsql = strsql & ",tb3.J301507 as tb3_J301507"

        strsql = strsql & ",tb3.J301701 as tb3_J301701"
        strsql = strsql & ",tb3.J301702 as tb3_J301702"
        strsql = strsql & ",tb3.J301703 as tb3_J301703"
        strsql = strsql & ",tb3.J301704 as tb3_J301704"
        strsql = strsql & ",tb3.J301705 as tb3_J301705"
        strsql = strsql & ",tb3.J301706 as tb3_J301706"
        strsql = strsql & ",tb3.J301707 as tb3_J301707"
        strsql = strsql & ",tb3.J301801 as tb3_J301801"
        strsql = strsql & ",tb3.J301802 as tb3_J301802"
        strsql = strsql & ",tb3.J301803 as tb3_J301803"
        strsql = strsql & ",tb3.J301804 as tb3_J301804"
        strsql = strsql & ",tb3.J301805 as tb3_J301805"
        strsql = strsql & ",tb3.J301806 as tb3_J301806"
        strsql = strsql & ",tb3.J301807 as tb3_J301807"
        strsql = strsql & ",tb3.J301001 as tb3_J301001"
        strsql = strsql & ",tb3.J301002 as tb3_J301002"
        strsql = strsql & ",tb3.J301003 as tb3_J301003"
        strsql = strsql & ",tb3.J301004 as tb3_J301004"
        strsql = strsql & ",tb3.J301005 as tb3_J301005"
        strsql = strsql & ",tb3.J301006 as tb3_J301006"
        strsql = strsql & ",tb3.J301007 as tb3_J301007"
        strsql = strsql & ",tb3.J301901 as tb3_J301901"
        strsql = strsql & ",tb3.J301902 as tb3_J301902"
        strsql = strsql & ",tb3.J301903 as tb3_J301903"
        strsql = strsql & ",tb3.J301904 as tb3_J301904"
        strsql = strsql & ",tb3.J301905 as tb3_J301905"
        strsql = strsql & ",tb3.J301906 as tb3_J301906"
        strsql = strsql & ",tb3.J301907 as tb3_J301907"

        ' The tb4 list has the same block layout as tb3, also without a 6 block.
        strsql = strsql & ",tb4.J401101 as tb4_J401101"
        strsql = strsql & ",tb4.J401102 as tb4_J401102"
        strsql = strsql & ",tb4.J401103 as tb4_J401103"
        strsql = strsql & ",tb4.J401104 as tb4_J401104"
        strsql = strsql & ",tb4.J401105 as tb4_J401105"
        strsql = strsql & ",tb4.J401106 as tb4_J401106"
        strsql = strsql & ",tb4.J401107 as tb4_J401107"
        strsql = strsql & ",tb4.J401201 as tb4_J401201"
        strsql = strsql & ",tb4.J401202 as tb4_J401202"
        strsql = strsql & ",tb4.J401203 as tb4_J401203"
        strsql = strsql & ",tb4.J401204 as tb4_J401204"
        strsql = strsql & ",tb4.J401205 as tb4_J401205"
        strsql = strsql & ",tb4.J401206 as tb4_J401206"
        strsql = strsql & ",tb4.J401207 as tb4_J401207"
        strsql = strsql & ",tb4.J401301 as tb4_J401301"
        strsql = strsql & ",tb4.J401302 as tb4_J401302"
        strsql = strsql & ",tb4.J401303 as tb4_J401303"
        strsql = strsql & ",tb4.J401304 as tb4_J401304"
        strsql = strsql & ",tb4.J401305 as tb4_J401305"
        strsql = strsql & ",tb4.J401306 as tb4_J401306"
        strsql = strsql & ",tb4.J401307 as tb4_J401307"
        strsql = strsql & ",tb4.J401401 as tb4_J401401"
        strsql = strsql & ",tb4.J401402 as tb4_J401402"
        strsql = strsql & ",tb4.J401403 as tb4_J401403"
        strsql = strsql & ",tb4.J401404 as tb4_J401404"
        strsql = strsql & ",tb4.J401405 as tb4_J401405"
        strsql = strsql & ",tb4.J401406 as tb4_J401406"
        strsql = strsql & ",tb4.J401407 as tb4_J401407"
        strsql = strsql & ",tb4.J401501 as tb4_J401501"
        strsql = strsql & ",tb4.J401502 as tb4_J401502"
        strsql = strsql & ",tb4.J401503 as tb4_J401503"
        strsql = strsql & ",tb4.J401504 as tb4_J401504"
        strsql = strsql & ",tb4.J401505 as tb4_J401505"
        strsql = strsql & ",tb4.J401506 as tb4_J401506"
        strsql = strsql & ",tb4.J401507 as tb4_J401507"
        strsql = strsql & ",tb4.J401701 as tb4_J401701"
        strsql = strsql & ",tb4.J401702 as tb4_J401702"
        strsql = strsql & ",tb4.J401703 as tb4_J401703"
        strsql = strsql & ",tb4.J401704 as tb4_J401704"
        strsql = strsql & ",tb4.J401705 as tb4_J401705"
        strsql = strsql & ",tb4.J401706 as tb4_J401706"
        strsql = strsql & ",tb4.J401707 as tb4_J401707"
        strsql = strsql & ",tb4.J401801 as tb4_J401801"
        strsql = strsql & ",tb4.J401802 as tb4_J401802"
        strsql = strsql & ",tb4.J401803 as tb4_J401803"
        strsql = strsql & ",tb4.J401804 as tb4_J401804"
        strsql = strsql & ",tb4.J401805 as tb4_J401805"
        strsql = strsql & ",tb4.J401806 as tb4_J401806"
        strsql = strsql & ",tb4.J401807 as tb4_J401807"

        strsql = strsql & ",tb4.J401001 as tb4_J401001"
        strsql = strsql & ",tb4.J401002 as tb4_J401002"
        strsql = strsql & ",tb4.J401003 as tb4_J401003"
        strsql = strsql & ",tb4.J401004 as tb4_J401004"
        strsql = strsql & ",tb4.J401005 as tb4_J401005"
        strsql = strsql & ",tb4.J401006 as tb4_J401006"
        strsql = strsql & ",tb4.J401007 as tb4_J401007"

        strsql = strsql & ",tb4.J401901 as tb4_J401901"
        strsql = strsql & ",tb4.J401902 as tb4_J401902"
        strsql = strsql & ",tb4.J401903 as tb4_J401903"
        strsql = strsql & ",tb4.J401904 as tb4_J401904"
        strsql = strsql & ",tb4.J401905 as tb4_J401905"
        strsql = strsql & ",tb4.J401906 as tb4_J401906"
        strsql = strsql & ",tb4.J401907 as tb4_J401907"


        '見出し系
        strsql = strsql & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        '世帯数・人口
        strsql = strsql & ",(select J1501 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1501"
        ' Each of these is a correlated scalar subquery against JISY08F212 for the same year,
        ' prefecture and insurer as the current tb1 row. It gives null when no row matches, and
        ' the query fails if more than one row matches.
        strsql = strsql & ",(select J1502 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1502"
        strsql = strsql & ",(select J1503 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1503"

        strsql = strsql & ",(select J1504 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1504"
        strsql = strsql & ",(select J1505 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1505"
        strsql = strsql & ",(select J1506 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1506"

        strsql = strsql & ",(select J1508 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1508"
        strsql = strsql & ",(select J1509 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1509"
        '年齢階層別被保険者数（被扶養者を含む）
        strsql = strsql & ",(select J2501 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2501"
        strsql = strsql & ",(select J2502 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2502"
        strsql = strsql & ",(select J2503 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2503"

        strsql = strsql & ",(select J2504 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2504"
        strsql = strsql & ",(select J2505 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2505"
        strsql = strsql & ",(select J2506 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2506"

        strsql = strsql & ",(select J2508 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2508"
        strsql = strsql & ",(select J2509 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2509"
        '年齢階層別被保険者数（被扶養者を含む） 女性
        strsql = strsql & ",(select J3501 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3501"
        strsql = strsql & ",(select J3502 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3502"
        strsql = strsql & ",(select J3503 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3503"

        strsql = strsql & ",(select J3504 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3504"
        strsql = strsql & ",(select J3505 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3505"

        strsql = strsql & ",(select J3508 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3508"
        strsql = strsql & ",(select J3509 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3509"
        '【人】自衛官等（女性）
        strsql = strsql & ",(select J4501 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4501"
        strsql = strsql & ",(select J4502 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4502"
        strsql = strsql & ",(select J4503 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4503"

        strsql = strsql & ",(select J4504 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4504"
        strsql = strsql & ",(select J4505 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4505"
        strsql = strsql & ",(select J4508 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4508"
        strsql = strsql & ",(select J4509 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4509"
        ' A single column, fetched from the same table with the same key.
        strsql = strsql & ",(select J0151 from JISY08F212 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J0151"

        ' Each Wareki column is a constant string literal, so every row carries the same heading
        ' text. GetWareki formats the date and spaces are removed. This one is for gﾈﾝﾄﾞ itself.
        strsql = strsql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 are for 1 to 5 years after gﾈﾝﾄﾞ, produced by DateAdd with the "yyyy"
        ' interval.
        strsql = strsql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strsql = strsql & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strsql = strsql & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strsql = strsql & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strsql = strsql & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' Wareki01 to Wareki05 are for 1 to 5 years before gﾈﾝﾄﾞ.
        strsql = strsql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strsql = strsql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strsql = strsql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strsql = strsql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strsql = strsql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' Prefecture and insurer names come from the left-joined masters, so they are null when no
        ' master row matches.
        strsql = strsql & ", hm1.TNM as hm1_TNM"
        strsql = strsql & ", hm1.HNM as hm1_HNM"
        strsql = strsql & ", tm1.TNM as tm1_TNM"
        ' Shows the previous insurer code when it is positive and otherwise the current one,
        ' zero-padded to three digits. For example, oldhcd 0 with hcd 7 gives "007", and oldhcd 45
        ' gives "045".
        strsql = strsql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' Print flag and check date and time come from the status join, which is restricted to DIV
        ' 'J'. The time is formatted as hours, minutes and seconds.
        strsql = strsql & ", jm1.印刷F as jm1_印刷F"
        strsql = strsql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsql = strsql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' The era name and start date for three dates: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for
        ' gstuki.
        strsql = strsql & ", gm1.GENGO as gm1_GENGO"
        strsql = strsql & ", gm1.SDATE as gm1_SDATE"
        strsql = strsql & ", gm2.GENGO as gm2_GENGO"
        strsql = strsql & ", gm2.SDATE as gm2_SDATE"
        strsql = strsql & ", gm3.GENGO as gm3_GENGO"
        strsql = strsql & ", gm3.SDATE as gm3_SDATE"

        ' In VB, And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. For those
        ' insurer numbers gstuki is three months before gﾈﾝｹﾞﾂ; for any other number it is two
        ' months before. For example, insurer 150 goes back 3 months and insurer 300 goes back 2.
        ' IIf returns Object, hence CDate.
        Dim gstuki As Date = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' The date is written using the implicit Date-to-String conversion, so its text follows
        ' the current thread culture's date format.
        strsql = strsql & ",'" & gstuki & "' as stuki"


        'From節
        strsql = strsql & " from JISYFINP1 as tb1"
        ' Inner joins: an insurer appears only when JISYFINP1 to JISYFINP4 all have a row for the
        ' same year, prefecture and insurer.
        strsql = strsql & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strsql = strsql & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strsql = strsql & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' Left joins keep every matched data row even when a master row is missing; the name
        ' columns are then null.
        strsql = strsql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql = strsql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over all selected columns makes the status rows distinct. DIV 'J' sits in
        ' the ON clause, so rows with other DIV values leave tb1 rows unmatched rather than
        ' removed. If one key has several distinct status rows, the data row repeats once for
        ' each.
        strsql = strsql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The era is found by range: a GENGO row matches when the date as yyyyMMdd text falls
        ' between SDATE and EDATE inclusive. No match gives nulls, and overlapping ranges would
        ' repeat rows.
        strsql = strsql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql = strsql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strsql = strsql & " left join GENGO as gm3 on gm3.SDATE <= '" & gstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & gstuki.ToString("yyyyMMdd") & "'"

        'Where節
        strsql = strsql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows come back in insurer-code order, which is the order the report receives them.
        strsql = strsql & " order by tb1.hcd"
        strsql = strsql & ";" 'セミコロンは最後に

        Return strsql

    End Function
    ''' <summary>
    ''' Writes an inline script that shows pMsg1 and pMsg2 in an alert. JavaScriptStringEncode
    ''' escapes quotes and backslashes so the text stays inside the string literal. The "\n" in the
    ''' VB string is a literal backslash-n, which JavaScript reads as a line break between the two
    ''' messages.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim s As String
        s = "<script language=javascript>"
        s = s & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        s = s & "</" & "script>"
        Response.Write(s)

    End Sub
End Class
