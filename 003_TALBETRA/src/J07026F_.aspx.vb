' Builds a PDF report for the request and sends it back as the HTTP response instead of an HTML
' page. Page_Load first copies the session's Param_Struct into the page fields. It then asks
' Sql_Select_Set for one SELECT that joins four JISYFINP tables with master and lookup tables for
' the chosen NENDO and TCD, and runs it through OdbcDbIf. The first result table is bound to
' ReportViewer1 as DataSet1 and J07026F印.rdlc is rendered to PDF bytes. Sql_Select_Set reads
' fields that Page_Load has just set, so it must run after that copy. Errors become a JavaScript
' alert through JMsgBox, and the ODBC connection is closed in the Finally block.
Option Strict On
Option Explicit On

''' <summary>
''' Every load builds the report from scratch, with no postback branch. ReportViewer1 serves as a
''' local rendering engine: once the PDF bytes are written the response is ended, so the page's own
''' markup is not rendered after a successful report.
''' </summary>
Public Class J07026F印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are filled from the session Param_Struct on each load. ASP.NET creates a new
    ''' page object per request, so none of them carry values from one request to the next.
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
    ''' <summary>
    ''' Declared with upper bound 8, so it holds nine strings, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as an empty structure and is replaced by the session copy in Page_Load. If the
    ''' session has no Param, the redirect ends the request before any field is read.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct


    ''' <summary>
    ''' Runs the whole report in a fixed order: session check, field copy, SQL text, connect, query,
    ''' bind, render, write, end. The SQL is built from the fields set here, so moving the copy
    ''' after Sql_Select_Set would put default values (0 and the default Date) into the WHERE clause
    ''' and GENGO conditions.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'ｾｯｼｮﾝ情報がない場合
        If Session("Param") Is Nothing Then
            ' Response.Redirect with a single argument ends the response, so the code below runs
            ' only when a Param object is present in the session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' CType raises InvalidCastException if the session slot holds another type. This
            ' happens before the Try, so such a failure does not produce the alert.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '初期処理
        guserid = pm.guserid                    'ﾛｸﾞｲﾝIDの設定
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ are the values Sql_Select_Set reads to
        ' filter and date the query, so the session must hold them before this page is opened.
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
        ' Joins fixed-width pieces: the four-digit year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ,
        ' then gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to at least 2 digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ to at least 3 and gdiv to
        ' at least 2. For year Y, month 06 of year Y, 7, 45 and 3, the key is Y, Y06, 07, 045 and
        ' 03 run together, which is 17 characters for a four-digit year. A value wider than its
        ' pad, such as 1234 for the 3-digit part, is not cut, so later pieces shift.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim wMapPath As String                  'ﾏｯﾋﾟﾝｸﾞﾚﾎﾟｰﾄﾃﾞｨﾚｸﾄﾘ
        ' MapPath of the application root plus a slash gives the site's physical root folder. The
        ' .rdlc file is therefore looked up there, not beside this page.
        wMapPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        ' Created outside the Try so that the Finally block can call Disconnect on it whether
        ' Connect, the query or rendering failed.
        Dim odbconn As New OdbcDbIf
        ' This empty DataSet is replaced by the one ExecuteSql3 returns, and only its Tables(0) is
        ' handed to the report.
        Dim DS_MsPrint As New DataSet("DataSet1")
        Dim rd As Microsoft.Reporting.WebForms.ReportDataSource = New Microsoft.Reporting.WebForms.ReportDataSource
        ' The SQL text is built before the Try, so an exception raised while building it is
        ' neither turned into the alert nor followed by Disconnect.
        Dim sSql As String
        '-------------------------------------------------------------------
        'SQL文作成
        '-------------------------------------------------------------------
        sSql = Sql_Select_Set()
        ' Every step from connect to Response.End sits inside this Try, so a failure at any of
        ' them ends in one of the two Catch blocks and then passes through Finally.
        Try
            '-------------------------------------------------------------------
            '基本とするデータベースへの接続
            '-------------------------------------------------------------------
            odbconn.Connect("kokuho", "kokuho", "kokuho", -1)
            '-------------------------------------------------------------------
            'ｸｴﾘ実行
            '-------------------------------------------------------------------
            DS_MsPrint = odbconn.ExecuteSql3(sSql, -1)

            '------------------------------------------------------------------
            '帳票開く
            '------------------------------------------------------------------
            ReportViewer1.Reset()

            ' Reset just above clears any earlier report definition and data sources. After it,
            ' the path set here and the single DataSet1 source added below are the only ones the
            ' render sees.
            ReportViewer1.LocalReport.ReportPath = wMapPath & "J07026F印.rdlc"
            ' This name must equal the data set name declared inside the .rdlc. With any other
            ' name the local report has no data for its data set, and Render throws.
            rd.Name = "DataSet1"
            ' Only the first table of the result is bound. An empty table still renders, giving a
            ' report with no detail rows.
            rd.Value = DS_MsPrint.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)

            '------------------------------------------------------------------
            '帳票印刷(生成)
            '------------------------------------------------------------------
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Microsoft.Reporting.WebForms.Warning() = Nothing
            ' Render returns the whole PDF as one byte array. It passes back mimeType, encoding,
            ' extension, stream ids and warnings through the ByRef arguments. With Nothing as
            ' device info, the PDF renderer uses the page settings in the report definition.
            Dim Bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)
            ' The response body holds only the PDF bytes, so the browser treats the result as a
            ' PDF document rather than HTML.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(Bytes)
            ' Response.End stops the request by raising ThreadAbortException. The first Catch
            ' receives it, so a successful report never triggers the alert. The runtime raises
            ' that exception again after the Catch, and Finally still closes the connection.
            Response.End()

            DS_MsPrint.Dispose()
            rd = Nothing

        Catch threadEx As System.Threading.ThreadAbortException
            'Response.End 対策
        Catch ex As Exception
            ' Any other failure (connect, query, report path, data binding or render) is shown in
            ' the browser as an alert with the method name and the exception message. No PDF is
            ' sent in that case.
            JMsgBox("Page_Load", ex.Message)
            ' Return leaves the method, but the Finally block still runs first and disconnects.
            Return
        Finally
            '接続クローズ
            odbconn.Disconnect()
        End Try

    End Sub

    '----------------------------------------------------------------------------
    'SQL ( Select ) 文の編集
    '----------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String
        ' Builds one statement that returns rows of the selected NENDO and TCD, ordered by HCD.
        ' Each column is aliased by its source: tb1 to tb4 values, JISY08F22B lookups, master
        ' names, status columns, GENGO rows, then stuki. The aliases are the field names the
        ' report's DataSet1 sees, so renaming or dropping one changes what the .rdlc can bind to.
        ' Their order only affects the DataTable's column order.
        Dim wSelect As String
        wSelect = ""

        wSelect = "select "
        ' tb1 contributes its key columns TCD, HCD and NENDO, which the joins, subqueries and
        ' WHERE clause all reach through the tb1 alias. Ten column groups follow, numbered 1 to 9
        ' and 0, each with items 01 to 09; group 0 is listed between groups 8 and 9.
        wSelect += " tb1.TCD as tb1_TCD"
        wSelect += ",tb1.HCD as tb1_HCD"
        wSelect += ",tb1.NENDO as tb1_NENDO"
        wSelect += ",tb1.J101101 as tb1_J101101"
        wSelect += ",tb1.J101102 as tb1_J101102"
        wSelect += ",tb1.J101103 as tb1_J101103"
        wSelect += ",tb1.J101104 as tb1_J101104"
        wSelect += ",tb1.J101105 as tb1_J101105"
        wSelect += ",tb1.J101106 as tb1_J101106"
        wSelect += ",tb1.J101107 as tb1_J101107"
        wSelect += ",tb1.J101108 as tb1_J101108"
        wSelect += ",tb1.J101109 as tb1_J101109"
        wSelect += ",tb1.J101201 as tb1_J101201"
        wSelect += ",tb1.J101202 as tb1_J101202"
        wSelect += ",tb1.J101203 as tb1_J101203"
        wSelect += ",tb1.J101204 as tb1_J101204"
        wSelect += ",tb1.J101205 as tb1_J101205"
        wSelect += ",tb1.J101206 as tb1_J101206"
        wSelect += ",tb1.J101207 as tb1_J101207"
        wSelect += ",tb1.J101208 as tb1_J101208"
        wSelect += ",tb1.J101209 as tb1_J101209"
        wSelect += ",tb1.J101301 as tb1_J101301"
        wSelect += ",tb1.J101302 as tb1_J101302"
        wSelect += ",tb1.J101303 as tb1_J101303"
        wSelect += ",tb1.J101304 as tb1_J101304"
        wSelect += ",tb1.J101305 as tb1_J101305"
        wSelect += ",tb1.J101306 as tb1_J101306"
        wSelect += ",tb1.J101307 as tb1_J101307"
        wSelect += ",tb1.J101308 as tb1_J101308"
        wSelect += ",tb1.J101309 as tb1_J101309"
        wSelect += ",tb1.J101401 as tb1_J101401"
        wSelect += ",tb1.J101402 as tb1_J101402"
        wSelect += ",tb1.J101403 as tb1_J101403"
        wSelect += ",tb1.J101404 as tb1_J101404"
        wSelect += ",tb1.J101405 as tb1_J101405"
        wSelect += ",tb1.J101406 as tb1_J101406"
        wSelect += ",tb1.J101407 as tb1_J101407"
        wSelect += ",tb1.J101408 as tb1_J101408"
        wSelect += ",tb1.J101409 as tb1_J101409"
        wSelect += ",tb1.J101501 as tb1_J101501"
        wSelect += ",tb1.J101502 as tb1_J101502"
        wSelect += ",tb1.J101503 as tb1_J101503"
        wSelect += ",tb1.J101504 as tb1_J101504"
        wSelect += ",tb1.J101505 as tb1_J101505"
        wSelect += ",tb1.J101506 as tb1_J101506"
        wSelect += ",tb1.J101507 as tb1_J101507"
        wSelect += ",tb1.J101508 as tb1_J101508"
        wSelect += ",tb1.J101509 as tb1_J101509"
        wSelect += ",tb1.J101601 as tb1_J101601"
        wSelect += ",tb1.J101602 as tb1_J101602"
        wSelect += ",tb1.J101603 as tb1_J101603"
        wSelect += ",tb1.J101604 as tb1_J101604"
        wSelect += ",tb1.J101605 as tb1_J101605"
        wSelect += ",tb1.J101606 as tb1_J101606"
        wSelect += ",tb1.J101607 as tb1_J101607"
        wSelect += ",tb1.J101608 as tb1_J101608"
        wSelect += ",tb1.J101609 as tb1_J101609"
        wSelect += ",tb1.J101701 as tb1_J101701"
        wSelect += ",tb1.J101702 as tb1_J101702"
        wSelect += ",tb1.J101703 as tb1_J101703"
        wSelect += ",tb1.J101704 as tb1_J101704"
        wSelect += ",tb1.J101705 as tb1_J101705"
        wSelect += ",tb1.J101706 as tb1_J101706"
        wSelect += ",tb1.J101707 as tb1_J101707"
        wSelect += ",tb1.J101708 as tb1_J101708"
        wSelect += ",tb1.J101709 as tb1_J101709"
        wSelect += ",tb1.J101801 as tb1_J101801"
        wSelect += ",tb1.J101802 as tb1_J101802"
        wSelect += ",tb1.J101803 as tb1_J101803"
        wSelect += ",tb1.J101804 as tb1_J101804"
        wSelect += ",tb1.J101805 as tb1_J101805"
        wSelect += ",tb1.J101806 as tb1_J101806"
        wSelect += ",tb1.J101807 as tb1_J101807"
        wSelect += ",tb1.J101808 as tb1_J101808"
        wSelect += ",tb1.J101809 as tb1_J101809"
        wSelect += ",tb1.J101001 as tb1_J101001"
        wSelect += ",tb1.J101002 as tb1_J101002"
        wSelect += ",tb1.J101003 as tb1_J101003"
        wSelect += ",tb1.J101004 as tb1_J101004"
        wSelect += ",tb1.J101005 as tb1_J101005"
        wSelect += ",tb1.J101006 as tb1_J101006"
        wSelect += ",tb1.J101007 as tb1_J101007"
        wSelect += ",tb1.J101008 as tb1_J101008"
        wSelect += ",tb1.J101009 as tb1_J101009"
        wSelect += ",tb1.J101901 as tb1_J101901"
        wSelect += ",tb1.J101902 as tb1_J101902"
        wSelect += ",tb1.J101903 as tb1_J101903"
        wSelect += ",tb1.J101904 as tb1_J101904"
        wSelect += ",tb1.J101905 as tb1_J101905"
        wSelect += ",tb1.J101906 as tb1_J101906"
        wSelect += ",tb1.J101907 as tb1_J101907"
        wSelect += ",tb1.J101908 as tb1_J101908"
        wSelect += ",tb1.J101909 as tb1_J101909"

        ' tb2 repeats the ten-group layout with the J2 prefix. Its row comes from the inner join
        ' on NENDO, TCD and HCD below.
        wSelect += ",tb2.J201101 as tb2_J201101"
        wSelect += ",tb2.J201102 as tb2_J201102"
        wSelect += ",tb2.J201103 as tb2_J201103"
        wSelect += ",tb2.J201104 as tb2_J201104"
        wSelect += ",tb2.J201105 as tb2_J201105"
        wSelect += ",tb2.J201106 as tb2_J201106"
        wSelect += ",tb2.J201107 as tb2_J201107"
        wSelect += ",tb2.J201108 as tb2_J201108"
        wSelect += ",tb2.J201109 as tb2_J201109"
        wSelect += ",tb2.J201201 as tb2_J201201"
        wSelect += ",tb2.J201202 as tb2_J201202"
        wSelect += ",tb2.J201203 as tb2_J201203"
        wSelect += ",tb2.J201204 as tb2_J201204"
        wSelect += ",tb2.J201205 as tb2_J201205"
        wSelect += ",tb2.J201206 as tb2_J201206"
        wSelect += ",tb2.J201207 as tb2_J201207"
        wSelect += ",tb2.J201208 as tb2_J201208"
        wSelect += ",tb2.J201209 as tb2_J201209"
        wSelect += ",tb2.J201301 as tb2_J201301"
        wSelect += ",tb2.J201302 as tb2_J201302"
        wSelect += ",tb2.J201303 as tb2_J201303"
        wSelect += ",tb2.J201304 as tb2_J201304"
        wSelect += ",tb2.J201305 as tb2_J201305"
        wSelect += ",tb2.J201306 as tb2_J201306"
        wSelect += ",tb2.J201307 as tb2_J201307"
        wSelect += ",tb2.J201308 as tb2_J201308"
        wSelect += ",tb2.J201309 as tb2_J201309"
        wSelect += ",tb2.J201401 as tb2_J201401"
        wSelect += ",tb2.J201402 as tb2_J201402"
        wSelect += ",tb2.J201403 as tb2_J201403"
        wSelect += ",tb2.J201404 as tb2_J201404"
        wSelect += ",tb2.J201405 as tb2_J201405"
        wSelect += ",tb2.J201406 as tb2_J201406"
        wSelect += ",tb2.J201407 as tb2_J201407"
        wSelect += ",tb2.J201408 as tb2_J201408"
        wSelect += ",tb2.J201409 as tb2_J201409"
        wSelect += ",tb2.J201501 as tb2_J201501"
        wSelect += ",tb2.J201502 as tb2_J201502"
        wSelect += ",tb2.J201503 as tb2_J201503"
        wSelect += ",tb2.J201504 as tb2_J201504"
        wSelect += ",tb2.J201505 as tb2_J201505"
        wSelect += ",tb2.J201506 as tb2_J201506"
        wSelect += ",tb2.J201507 as tb2_J201507"
        wSelect += ",tb2.J201508 as tb2_J201508"
        wSelect += ",tb2.J201509 as tb2_J201509"
        wSelect += ",tb2.J201601 as tb2_J201601"
        wSelect += ",tb2.J201602 as tb2_J201602"
        wSelect += ",tb2.J201603 as tb2_J201603"
        wSelect += ",tb2.J201604 as tb2_J201604"
        wSelect += ",tb2.J201605 as tb2_J201605"
        wSelect += ",tb2.J201606 as tb2_J201606"
        wSelect += ",tb2.J201607 as tb2_J201607"
        wSelect += ",tb2.J201608 as tb2_J201608"
        wSelect += ",tb2.J201609 as tb2_J201609"
        wSelect += ",tb2.J201701 as tb2_J201701"
        wSelect += ",tb2.J201702 as tb2_J201702"
        wSelect += ",tb2.J201703 as tb2_J201703"
        wSelect += ",tb2.J201704 as tb2_J201704"
        wSelect += ",tb2.J201705 as tb2_J201705"
        wSelect += ",tb2.J201706 as tb2_J201706"
        wSelect += ",tb2.J201707 as tb2_J201707"
        wSelect += ",tb2.J201708 as tb2_J201708"
        wSelect += ",tb2.J201709 as tb2_J201709"

        wSelect += ",tb2.J201801 as tb2_J201801"
        wSelect += ",tb2.J201802 as tb2_J201802"
        wSelect += ",tb2.J201803 as tb2_J201803"
        wSelect += ",tb2.J201804 as tb2_J201804"
        wSelect += ",tb2.J201805 as tb2_J201805"
        wSelect += ",tb2.J201806 as tb2_J201806"
        wSelect += ",tb2.J201807 as tb2_J201807"
        wSelect += ",tb2.J201808 as tb2_J201808"
        wSelect += ",tb2.J201809 as tb2_J201809"

        wSelect += ",tb2.J201001 as tb2_J201001"
        wSelect += ",tb2.J201002 as tb2_J201002"
        wSelect += ",tb2.J201003 as tb2_J201003"
        wSelect += ",tb2.J201004 as tb2_J201004"
        wSelect += ",tb2.J201005 as tb2_J201005"
        wSelect += ",tb2.J201006 as tb2_J201006"
        wSelect += ",tb2.J201007 as tb2_J201007"
        wSelect += ",tb2.J201008 as tb2_J201008"
        wSelect += ",tb2.J201009 as tb2_J201009"

        wSelect += ",tb2.J201901 as tb2_J201901"
        wSelect += ",tb2.J201902 as tb2_J201902"
        wSelect += ",tb2.J201903 as tb2_J201903"
        wSelect += ",tb2.J201904 as tb2_J201904"
        wSelect += ",tb2.J201905 as tb2_J201905"
        wSelect += ",tb2.J201906 as tb2_J201906"
        wSelect += ",tb2.J201907 as tb2_J201907"
        wSelect += ",tb2.J201908 as tb2_J201908"
        wSelect += ",tb2.J201909 as tb2_J201909"

        ' tb3 lists nine groups (1 to 5, 7, 8, 0 and 9), so there is no J3016xx column among the
        ' report's fields.
        wSelect += ",tb3.J301101 as tb3_J301101"
        wSelect += ",tb3.J301102 as tb3_J301102"
        wSelect += ",tb3.J301103 as tb3_J301103"
        wSelect += ",tb3.J301104 as tb3_J301104"
        wSelect += ",tb3.J301105 as tb3_J301105"
        wSelect += ",tb3.J301106 as tb3_J301106"
        wSelect += ",tb3.J301107 as tb3_J301107"
        wSelect += ",tb3.J301108 as tb3_J301108"
        wSelect += ",tb3.J301109 as tb3_J301109"
        wSelect += ",tb3.J301201 as tb3_J301201"
        wSelect += ",tb3.J301202 as tb3_J301202"
        wSelect += ",tb3.J301203 as tb3_J301203"
        wSelect += ",tb3.J301204 as tb3_J301204"
        wSelect += ",tb3.J301205 as tb3_J301205"
        wSelect += ",tb3.J301206 as tb3_J301206"
        wSelect += ",tb3.J301207 as tb3_J301207"
        wSelect += ",tb3.J301208 as tb3_J301208"
        wSelect += ",tb3.J301209 as tb3_J301209"
        wSelect += ",tb3.J301301 as tb3_J301301"
        wSelect += ",tb3.J301302 as tb3_J301302"
        wSelect += ",tb3.J301303 as tb3_J301303"
        wSelect += ",tb3.J301304 as tb3_J301304"
        wSelect += ",tb3.J301305 as tb3_J301305"
        wSelect += ",tb3.J301306 as tb3_J301306"
        wSelect += ",tb3.J301307 as tb3_J301307"
        wSelect += ",tb3.J301308 as tb3_J301308"
        wSelect += ",tb3.J301309 as tb3_J301309"
        wSelect += ",tb3.J301401 as tb3_J301401"
        wSelect += ",tb3.J301402 as tb3_J301402"
        wSelect += ",tb3.J301403 as tb3_J301403"
        wSelect += ",tb3.J301404 as tb3_J301404"
        wSelect += ",tb3.J301405 as tb3_J301405"
        wSelect += ",tb3.J301406 as tb3_J301406"
        wSelect += ",tb3.J301407 as tb3_J301407"
        wSelect += ",tb3.J301408 as tb3_J301408"
        wSelect += ",tb3.J301409 as tb3_J301409"
        wSelect += ",tb3.J301501 as tb3_J301501"
        wSelect += ",tb3.J301502 as tb3_J301502"
        wSelect += ",tb3.J301503 as tb3_J301503"
        wSelect += ",tb3.J301504 as tb3_J301504"
        wSelect += ",tb3.J301505 as tb3_J301505"
        wSelect += ",tb3.J301506 as tb3_J301506"
        wSelect += ",tb3.J301507 as tb3_J301507"
        wSelect += ",tb3.J301508 as tb3_J301508"
        wSelect += ",tb3.J301509 as tb3_J301509"
        wSelect += ",tb3.J301701 as tb3_J301701"
        wSelect += ",tb3.J301702 as tb3_J301702"
        wSelect += ",tb3.J301703 as tb3_J301703"
        wSelect += ",tb3.J301704 as tb3_J301704"
        wSelect += ",tb3.J301705 as tb3_J301705"
        wSelect += ",tb3.J301706 as tb3_J301706"
        wSelect += ",tb3.J301707 as tb3_J301707"
        wSelect += ",tb3.J301708 as tb3_J301708"
        wSelect += ",tb3.J301709 as tb3_J301709"

        wSelect += ",tb3.J301801 as tb3_J301801"
        wSelect += ",tb3.J301802 as tb3_J301802"
        wSelect += ",tb3.J301803 as tb3_J301803"
        wSelect += ",tb3.J301804 as tb3_J301804"
        wSelect += ",tb3.J301805 as tb3_J301805"
        wSelect += ",tb3.J301806 as tb3_J301806"
        wSelect += ",tb3.J301807 as tb3_J301807"
        wSelect += ",tb3.J301808 as tb3_J301808"
        wSelect += ",tb3.J301809 as tb3_J301809"

        wSelect += ",tb3.J301001 as tb3_J301001"
        wSelect += ",tb3.J301002 as tb3_J301002"
        wSelect += ",tb3.J301003 as tb3_J301003"
        wSelect += ",tb3.J301004 as tb3_J301004"
        wSelect += ",tb3.J301005 as tb3_J301005"
        wSelect += ",tb3.J301006 as tb3_J301006"
        wSelect += ",tb3.J301007 as tb3_J301007"
        wSelect += ",tb3.J301008 as tb3_J301008"
        wSelect += ",tb3.J301009 as tb3_J301009"

        wSelect += ",tb3.J301901 as tb3_J301901"
        wSelect += ",tb3.J301902 as tb3_J301902"
        wSelect += ",tb3.J301903 as tb3_J301903"
        wSelect += ",tb3.J301904 as tb3_J301904"
        wSelect += ",tb3.J301905 as tb3_J301905"
        wSelect += ",tb3.J301906 as tb3_J301906"
        wSelect += ",tb3.J301907 as tb3_J301907"
        wSelect += ",tb3.J301908 as tb3_J301908"
        wSelect += ",tb3.J301909 as tb3_J301909"

        ' tb4 follows the tb3 layout, groups 1 to 5, 7, 8, 0 and 9, with the J4 prefix.
        wSelect += ",tb4.J401101 as tb4_J401101"
        wSelect += ",tb4.J401102 as tb4_J401102"
        wSelect += ",tb4.J401103 as tb4_J401103"
        wSelect += ",tb4.J401104 as tb4_J401104"
        wSelect += ",tb4.J401105 as tb4_J401105"
        wSelect += ",tb4.J401106 as tb4_J401106"
        wSelect += ",tb4.J401107 as tb4_J401107"
        wSelect += ",tb4.J401108 as tb4_J401108"
        wSelect += ",tb4.J401109 as tb4_J401109"
        wSelect += ",tb4.J401201 as tb4_J401201"
        wSelect += ",tb4.J401202 as tb4_J401202"
        wSelect += ",tb4.J401203 as tb4_J401203"
        wSelect += ",tb4.J401204 as tb4_J401204"
        wSelect += ",tb4.J401205 as tb4_J401205"
        wSelect += ",tb4.J401206 as tb4_J401206"
        wSelect += ",tb4.J401207 as tb4_J401207"
        wSelect += ",tb4.J401208 as tb4_J401208"
        wSelect += ",tb4.J401209 as tb4_J401209"
        wSelect += ",tb4.J401301 as tb4_J401301"
        wSelect += ",tb4.J401302 as tb4_J401302"
        wSelect += ",tb4.J401303 as tb4_J401303"
        wSelect += ",tb4.J401304 as tb4_J401304"
        wSelect += ",tb4.J401305 as tb4_J401305"
        wSelect += ",tb4.J401306 as tb4_J401306"
        wSelect += ",tb4.J401307 as tb4_J401307"
        wSelect += ",tb4.J401308 as tb4_J401308"
        wSelect += ",tb4.J401309 as tb4_J401309"
        wSelect += ",tb4.J401401 as tb4_J401401"
        wSelect += ",tb4.J401402 as tb4_J401402"
        wSelect += ",tb4.J401403 as tb4_J401403"
        wSelect += ",tb4.J401404 as tb4_J401404"
        wSelect += ",tb4.J401405 as tb4_J401405"
        wSelect += ",tb4.J401406 as tb4_J401406"
        wSelect += ",tb4.J401407 as tb4_J401407"
        wSelect += ",tb4.J401408 as tb4_J401408"
        wSelect += ",tb4.J401409 as tb4_J401409"
        wSelect += ",tb4.J401501 as tb4_J401501"
        wSelect += ",tb4.J401502 as tb4_J401502"
        wSelect += ",tb4.J401503 as tb4_J401503"
        wSelect += ",tb4.J401504 as tb4_J401504"
        wSelect += ",tb4.J401505 as tb4_J401505"
        wSelect += ",tb4.J401506 as tb4_J401506"
        wSelect += ",tb4.J401507 as tb4_J401507"
        wSelect += ",tb4.J401508 as tb4_J401508"
        wSelect += ",tb4.J401509 as tb4_J401509"
        wSelect += ",tb4.J401701 as tb4_J401701"
        wSelect += ",tb4.J401702 as tb4_J401702"
        wSelect += ",tb4.J401703 as tb4_J401703"
        wSelect += ",tb4.J401704 as tb4_J401704"
        wSelect += ",tb4.J401705 as tb4_J401705"
        wSelect += ",tb4.J401706 as tb4_J401706"
        wSelect += ",tb4.J401707 as tb4_J401707"
        wSelect += ",tb4.J401708 as tb4_J401708"
        wSelect += ",tb4.J401709 as tb4_J401709"

        wSelect += ",tb4.J401801 as tb4_J401801"
        wSelect += ",tb4.J401802 as tb4_J401802"
        wSelect += ",tb4.J401803 as tb4_J401803"
        wSelect += ",tb4.J401804 as tb4_J401804"
        wSelect += ",tb4.J401805 as tb4_J401805"
        wSelect += ",tb4.J401806 as tb4_J401806"
        wSelect += ",tb4.J401807 as tb4_J401807"
        wSelect += ",tb4.J401808 as tb4_J401808"
        wSelect += ",tb4.J401809 as tb4_J401809"

        wSelect += ",tb4.J401001 as tb4_J401001"
        wSelect += ",tb4.J401002 as tb4_J401002"
        wSelect += ",tb4.J401003 as tb4_J401003"
        wSelect += ",tb4.J401004 as tb4_J401004"
        wSelect += ",tb4.J401005 as tb4_J401005"
        wSelect += ",tb4.J401006 as tb4_J401006"
        wSelect += ",tb4.J401007 as tb4_J401007"
        wSelect += ",tb4.J401008 as tb4_J401008"
        wSelect += ",tb4.J401009 as tb4_J401009"

        wSelect += ",tb4.J401901 as tb4_J401901"
        wSelect += ",tb4.J401902 as tb4_J401902"
        wSelect += ",tb4.J401903 as tb4_J401903"
        wSelect += ",tb4.J401904 as tb4_J401904"
        wSelect += ",tb4.J401905 as tb4_J401905"
        wSelect += ",tb4.J401906 as tb4_J401906"
        wSelect += ",tb4.J401907 as tb4_J401907"
        wSelect += ",tb4.J401908 as tb4_J401908"
        wSelect += ",tb4.J401909 as tb4_J401909"

        ' Each of these correlated subqueries reads one column of JISY08F22B for the current tb1
        ' row's NENDO, TCD and HCD. No matching row yields NULL for that column. More than one
        ' matching row makes a scalar subquery fail at run time, so the query depends on that key
        ' being unique in JISY08F22B. The alias is the bare column name without a table prefix.
        wSelect += ",(select J1501 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J1501"
        wSelect += ",(select J1502 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J1502"
        wSelect += ",(select J1503 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J1503"
        wSelect += ",(select J1504 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J1504"
        wSelect += ",(select J1505 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J1505"
        wSelect += ",(select J1506 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J1506"
        ' The J15 lookups jump from 06 to 08, so J1507 is not selected. The J25, J35 and J45
        ' blocks below follow the same numbering.
        wSelect += ",(select J1508 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J1508"
        wSelect += ",(select J1509 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J1509"

        ' The J35 lookups use the same NENDO, TCD and HCD match against JISY08F22B as the J15
        ' block.
        wSelect += ",(select J3501 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J3501"
        wSelect += ",(select J3502 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J3502"
        wSelect += ",(select J3503 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J3503"
        wSelect += ",(select J3504 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J3504"
        wSelect += ",(select J3505 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J3505"
        wSelect += ",(select J3508 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J3508"
        wSelect += ",(select J3509 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J3509"
        ' J0151 is placed among the J35 lookups but reads the same JISY08F22B row as every other
        ' subquery.
        wSelect += ",(select J0151 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J0151"

        ' The J25 block comes after J35 in the select list. The report binds fields by name, so
        ' this order does not change what it can show.
        wSelect += ",(select J2501 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J2501"
        wSelect += ",(select J2502 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J2502"
        wSelect += ",(select J2503 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J2503"
        wSelect += ",(select J2504 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J2504"
        wSelect += ",(select J2505 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J2505"
        wSelect += ",(select J2506 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J2506"
        wSelect += ",(select J2508 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J2508"
        wSelect += ",(select J2509 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J2509"
        ' The J45 lookups close the JISY08F22B part of the select list, with the same 01 to 06, 08
        ' and 09 suffixes.
        wSelect += ",(select J4501 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J4501"
        wSelect += ",(select J4502 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J4502"
        wSelect += ",(select J4503 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J4503"
        wSelect += ",(select J4504 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J4504"
        wSelect += ",(select J4505 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J4505"
        wSelect += ",(select J4508 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J4508"
        wSelect += ",(select J4509 from JISY08F22B where " & _
                                                " NENDO=tb1.NENDO " & _
                                                " and " & _
                                                " TCD=tb1.TCD " & _
                                                " and " & _
                                                " HCD=tb1.HCD" & _
                                                ") as J4509"


        ' hm1 and tm1 come from left joins, so a tb1 row with no master entry still appears, with
        ' these name columns NULL.
        wSelect += ", hm1.TNM as hm1_TNM"
        wSelect += ", hm1.HNM as hm1_HNM"
        wSelect += ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive, otherwise hcd, as a three-digit zero-padded string. FM
        ' drops the leading blank that to_char reserves for the sign, so 7 gives 007 and 45 gives
        ' 045. A NULL oldhcd fails the test and falls back to hcd. With no hm1 row at all, the
        ' result is NULL.
        wSelect += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' 印刷F and ﾁｪｯｸ日付 come only from 状況F rows with DIV 'J'. They are NULL when no such row
        ' exists for the NENDO, TCD and HCD.
        wSelect += ", jm1.印刷F as jm1_印刷F"
        wSelect += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is formatted by the database as 24-hour HH:MI:SS text, so the report receives a
        ' string rather than a time value.
        wSelect += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE to EDATE range covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' sStuki respectively; see the joins further down.
        wSelect += ", gm1.GENGO as gm1_GENGO"
        wSelect += ", gm1.SDATE as gm1_SDATE"

        wSelect += ", gm2.GENGO as gm2_GENGO"
        wSelect += ", gm2.SDATE as gm2_SDATE"

        wSelect += ", gm3.GENGO as gm3_GENGO"
        wSelect += ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test reads as (1 to 299) Or 0 Or 999. gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' 150, 0 or 999 goes back three months; 300 or 500 goes back two. DateAdd with "m" keeps
        ' the day and clamps it to the target month's end, so the 31st moved into a 30-day month
        ' becomes the 30th. Three months back from February lands in November of the previous
        ' year. IIf evaluates both DateAdd calls and returns Object, which CDate converts back to
        ' Date.
        Dim sStuki As Date
        '本確なら、件数抽出月の３回前、資格決定なら件数抽出月の２回前
        sStuki = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))


        ' sStuki is inserted using the Date's default string form, which follows the server's
        ' culture settings, unlike the yyyyMMdd text used in the GENGO joins. The same literal
        ' appears on every result row as column stuki.
        wSelect += ",'" & sStuki & "' as stuki"

        ' tb1 is the driving table: the WHERE clause filters its rows, and every other table is
        ' attached to them.
        wSelect += " from JISYFINP1 as tb1"
        ' The three inner joins keep a tb1 row only when JISYFINP2, JISYFINP3 and JISYFINP4 all
        ' have a row with the same NENDO, TCD and HCD. An HCD absent from any one of them drops
        ' out of the report, and a duplicated key in any of them repeats the row.
        wSelect += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        wSelect += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        wSelect += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' hm1 is matched on TCD and HCD without NENDO, so each tb1 row receives every 保険者マスタ row
        ' for its TCD and HCD.
        wSelect += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' tm1 is matched on TCD alone; more than one 都道府県ﾏｽﾀ row for a TCD would repeat every
        ' result row.
        wSelect += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column turns the derived table into distinct combinations.
        ' The DIV = 'J' test sits in the ON clause rather than the WHERE, so a tb1 row without a J
        ' status still appears, with NULL jm1 columns. If one key has two different 印刷F or check
        ' date and time combinations under DIV J, the tb1 row appears twice.
        wSelect += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The GENGO joins use no tb1 column, so each one adds the same GENGO row to every result
        ' row: the one whose range contains the date written as yyyyMMdd. String order matches
        ' date order as long as SDATE and EDATE hold the same eight-digit form. No matching range
        ' gives NULL columns; two overlapping ranges duplicate every row.
        wSelect += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        wSelect += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 uses sStuki, so it can differ from gm2 when the two- or three-month step crosses a
        ' GENGO range boundary.
        wSelect += " left join GENGO as gm3 on gm3.SDATE <= '" & sStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sStuki.ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ goes into the NENDO literal in the Date's default string form, while TCD is
        ' compared as a plain number. The result therefore holds one NENDO and one TCD only.
        wSelect += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Sorting by tb1.hcd fixes the row order of the DataTable handed to the report.
        wSelect += " order by tb1.hcd"

        ' The statement ends with a semicolon and is passed whole to ExecuteSql3 as a single
        ' string.
        wSelect += ";"

        Return wSelect

    End Function

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert by writing an inline script.
    ''' Response.Write puts it directly into the output stream, ahead of any page markup rendered
    ''' later in the request.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim sMsg As String

        sMsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks in both parts, so an
        ' apostrophe in an exception message cannot end the quoted alert argument early. The \n
        ' sits inside the VB literal, so the browser receives backslash and n, which JavaScript
        ' reads as a newline between the two parts.
        sMsg = sMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        ' Assembled from two pieces, the text written here is the ordinary closing script tag,
        ' which ends the block opened above.
        sMsg = sMsg & "<" & "/script>"
        Response.Write(sMsg)

    End Sub

End Class
