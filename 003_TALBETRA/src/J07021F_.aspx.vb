' Serves one local RDLC report as a PDF. The report covers one NENDO value and one TCD, and its
' rows come from four joined result tables plus several lookups. On each load the page copies the
' session's Param_Struct into page fields, Sql_Select_Set turns those fields into a single SELECT,
' the ODBC wrapper runs it, and the first returned table is bound as data source DataSet1 of
' J07021F印.rdlc in the application root. The rendered bytes go straight into the response, which
' Response.End then terminates; any other failure becomes a browser alert through JMsgBox. The
' query must be built only after the fields are filled, because it reads them directly.
Imports System.Web
Imports System.IO   'File or Directory 
Imports Microsoft.Reporting.WebForms
Imports System.Data
Imports System.Data.Odbc
Imports System.Threading
Partial Public Class J07021F印
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Page-level copies of the session parameters. ASP.NET creates a new page instance for every
    ''' request, so Page_Load refills these each time and they carry nothing from one request to the
    ''' next.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Compared with tb1.TCD in the WHERE clause and padded to two digits in gchkkey. Being an
    ''' Integer, it is concatenated into the SQL as bare digits without quotes.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Not part of the query filter. Sql_Select_Set uses it only to decide whether the stuki date
    ''' lies three or two months before gﾈﾝｹﾞﾂ, and gchkkey pads it to three digits.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Source date for the gm2 GENGO lookup and for the shifted wk_ShrDate; only its year and month
    ''' enter gchkkey.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Drives the NENDO filter and the gm1 GENGO lookup; only its four-digit year enters gchkkey.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Padded to two digits at the end of gchkkey. The query does not read it; the 状況F join tests
    ''' DIV against the fixed letter J instead.
    ''' </summary>
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Composite key assembled in Page_Load from the period, TCD, number and gdiv fields; the
    ''' worked example sits where it is built.
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' Declared with upper bound 8, so it holds nine strings at indices 0 through 8, each Nothing
    ''' until assigned.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as Nothing and is replaced by the value unboxed from the session. When the session
    ''' has no Param, the redirect ends the request before pm is read.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = Nothing
    ''' <summary>
    ''' Handles the whole request in order: check the session, copy the parameters, build and run
    ''' the query, bind the result, render it to PDF and write it out. Every path that enters the
    ''' Try releases the database connection in Finally, including the ThreadAbortException raised
    ''' by Response.End.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect with a single argument ends the response by aborting the thread. So
        ' when the session expired or never stored Param, the field copies and the query below are
        ' never reached.
        If Session("Param") Is Nothing Then
            ' The timeout mode is passed as a query string so the login page can tell an expiry
            ' from a normal visit.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' CType raises InvalidCastException if some other type was stored under Param. That
            ' happens outside the Try, so it is not turned into an alert.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Each field is copied before Sql_Select_Set runs, because the query text is assembled
        ' from these fields and not from bound parameters.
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
        ' Key built from fixed-width parts: year of gﾈﾝﾄﾞ (4), year and month of gﾈﾝｹﾞﾂ (6),
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to 2, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to 3, gdiv padded to 2. Example: years
        ' 2014 and 2015, month 03, then 7, 12 and 3 give 2014+201503+07+012+03 =
        ' 20142015030701203, 17 characters. The d formats pad but never truncate, so a wider value
        ' such as 1234 in the three-digit part lengthens the key and shifts every later part.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical folder of the application root. The report definition is found there by file
        ' name, so the .rdlc file has to sit in that folder.
        Dim serverPath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        ' Wrapper around the ODBC connection. Connect, ExecuteSql3 and Disconnect are the only
        ' calls made on it here, and Disconnect is in Finally.
        Dim ODBCDB As New OdbcDbIf
        ' This empty DataSet is replaced by the one ExecuteSql3 returns.
        Dim DSet As New DataSet("DataSet1")
        ' Bound by name to the report's dataset. The Name set below has to equal the dataset name
        ' declared inside the .rdlc, or rendering fails.
        Dim RDSet As New ReportDataSource
        Dim sSql As String
        ' The SQL is composed outside the Try, so an exception while building it skips both the
        ' alert and the Finally block. It must also stay after the field copies above.
        sSql = Sql_Select_Set()
        Try
            'DB接続 
            ODBCDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' Runs the single SELECT. The result holds one row per HCD under the chosen NENDO and
            ' TCD, or more when a LEFT JOIN lookup matches several rows.
            DSet = ODBCDB.ExecuteSql3(sSql, -1)
            ' Reset drops any report definition and data sources left on the control, so the Add
            ' below leaves exactly one source named DataSet1.
            ReportViewer1.Reset()
            ' The file name equals the class name and is resolved under serverPath. An absent or
            ' invalid file raises an exception during rendering, which is caught below and shown
            ' as an alert.
            ReportViewer1.LocalReport.ReportPath = serverPath & "J07021F印.rdlc"

            'DataSourceインスタンス作成 
            RDSet.Name = "DataSet1"
            ' Only the first table of the DataSet is bound. A query with no rows still renders,
            ' against an empty dataset.
            RDSet.Value = DSet.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(RDSet)

            ' Format name passed to the local renderer. Changing it also requires changing the
            ' fixed ContentType set after Render.
            Dim M_ExportTo As String = "PDF"
            Dim bytes As Byte()
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Device info is Nothing, so the renderer's defaults apply. mimeType, encoding,
            ' extension, streamids and warnings are output arguments filled by the call; nothing
            ' reads them afterwards.
            bytes = ReportViewer1.LocalReport.Render(M_ExportTo, Nothing, mimeType, encoding, extension, streamids, warnings)
            ' The content type is fixed to PDF rather than taken from the mimeType that Render
            ' returned.
            Response.ContentType = "Application/pdf"
            ' The whole PDF is written in one call, so the document is complete in memory before
            ' any of it reaches the client.
            Response.BinaryWrite(bytes)
            ' Response.End flushes the PDF and raises ThreadAbortException, which stops the page
            ' from appending its own markup after the PDF bytes. As a result the two statements
            ' after this call are skipped, and control passes to the empty ThreadAbortException
            ' handler and then to Finally.
            Response.End()

            ' Reached only if Response.End returns without aborting the thread.
            DSet.Dispose()
            RDSet = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any failure other than the thread abort is shown as a JavaScript alert carrying the
            ' method name and the exception text. The page then renders normally, with that script
            ' written ahead of its markup.
            JMsgBox("Page_Load", ex.Message)
            ' Exit Sub still runs the Finally block, so the connection is closed before the method
            ' returns.
            Exit Sub
        Finally
            ' Runs on success, on error and on the thread abort. It is also reached when Connect
            ' itself failed, so Disconnect may be called on a connection that never opened. After
            ' Finally the runtime re-raises the ThreadAbortException automatically, which ends the
            ' request.
            ODBCDB.Disconnect()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the report query as one string by appending to the function's own return variable,
    ''' one select item per statement. Values from the page fields are inlined as text, not bound as
    ''' ODBC parameters, so the fields must be set before the call. The result is one SELECT over
    ''' tb1 to tb4, scalar subqueries, master lookups and three GENGO lookups, ending with a
    ''' semicolon.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""
        Sql_Select_Set = "select "
        ' Only this first item has no leading comma. If another item is moved ahead of it, the
        ' commas must be adjusted or the statement becomes invalid.
        Sql_Select_Set = Sql_Select_Set & " tb1.TCD as tb1_TCD"                       '都道府県コード
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"                       '保険者コード
        Sql_Select_Set = Sql_Select_Set & ",tb1.NENDO as tb1_NENDO"                   '年度
        ' tb1 columns are named J101, then a group digit, then an item number 01 to 15, so J101101
        ' is group 1, item 1. The tb1_ alias prefix keeps names unique once tb2 to tb4 add J201,
        ' J301 and J401 columns, and the report fields must use these aliases.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101101 as tb1_J101101"               '表中１)ｱ. 集計

        ' Items 02 to 15 of group 1 follow in order. The report binds by alias, so the order here
        ' does not change the layout, but a renamed alias breaks the matching report field.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101102 as tb1_J101102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101103 as tb1_J101103"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101104 as tb1_J101104"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101105 as tb1_J101105"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101106 as tb1_J101106"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J101107 as tb1_J101107"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101108 as tb1_J101108"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101109 as tb1_J101109"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101110 as tb1_J101110"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101111 as tb1_J101111"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J101112 as tb1_J101112"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101113 as tb1_J101113"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101114 as tb1_J101114"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101115 as tb1_J101115"
        ' Group 2 starts here with the same fifteen items, J101201 to J101215.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101201 as tb1_J101201"               '表中１)ｲ. 第１回 被保険者資格喪失に伴う調整

        Sql_Select_Set = Sql_Select_Set & ",tb1.J101202 as tb1_J101202"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101203 as tb1_J101203"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101204 as tb1_J101204"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101205 as tb1_J101205"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101206 as tb1_J101206"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J101207 as tb1_J101207"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101208 as tb1_J101208"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101209 as tb1_J101209"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101210 as tb1_J101210"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101211 as tb1_J101211"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J101212 as tb1_J101212"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101213 as tb1_J101213"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101214 as tb1_J101214"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101215 as tb1_J101215"
        ' Group 3, items J101301 to J101315.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101301 as tb1_J101301"               '表中１)ｳ. 第２回 単価調整による返納金額
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101302 as tb1_J101302"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101303 as tb1_J101303"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101304 as tb1_J101304"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101305 as tb1_J101305"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101306 as tb1_J101306"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J101307 as tb1_J101307"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101308 as tb1_J101308"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101309 as tb1_J101309"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101310 as tb1_J101310"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101311 as tb1_J101311"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101312 as tb1_J101312"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101313 as tb1_J101313"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101314 as tb1_J101314"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101315 as tb1_J101315"
        ' Groups 4 to 8 repeat the pattern, with the group digit rising from 4 to 8 in successive
        ' blocks.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101401 as tb1_J101401"               '表中１)ｴ. 第３回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101402 as tb1_J101402"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101403 as tb1_J101403"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101404 as tb1_J101404"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101405 as tb1_J101405"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101406 as tb1_J101406"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101407 as tb1_J101407"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101408 as tb1_J101408"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101409 as tb1_J101409"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101410 as tb1_J101410"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101411 as tb1_J101411"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101412 as tb1_J101412"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101413 as tb1_J101413"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101414 as tb1_J101414"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101415 as tb1_J101415"
        ' Group 5, J101501 to J101515.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101501 as tb1_J101501"               '表中１)ｵ. 第４回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101502 as tb1_J101502"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101503 as tb1_J101503"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101504 as tb1_J101504"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101505 as tb1_J101505"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101506 as tb1_J101506"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101507 as tb1_J101507"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101508 as tb1_J101508"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101509 as tb1_J101509"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101510 as tb1_J101510"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101511 as tb1_J101511"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101512 as tb1_J101512"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101513 as tb1_J101513"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101514 as tb1_J101514"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101515 as tb1_J101515"
        ' Group 6, J101601 to J101615. tb1 and tb2 both select a group 6.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101601 as tb1_J101601"               '表中１)ｶ. 第５回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101602 as tb1_J101602"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101603 as tb1_J101603"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101604 as tb1_J101604"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101605 as tb1_J101605"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101606 as tb1_J101606"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101607 as tb1_J101607"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101608 as tb1_J101608"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101609 as tb1_J101609"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101610 as tb1_J101610"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101611 as tb1_J101611"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101612 as tb1_J101612"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101613 as tb1_J101613"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101614 as tb1_J101614"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101615 as tb1_J101615"
        ' Group 7, J101701 to J101715.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101701 as tb1_J101701"               '表中１)ｷ. 第６回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101702 as tb1_J101702"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101703 as tb1_J101703"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101704 as tb1_J101704"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101705 as tb1_J101705"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101706 as tb1_J101706"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101707 as tb1_J101707"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101708 as tb1_J101708"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101709 as tb1_J101709"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101710 as tb1_J101710"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101711 as tb1_J101711"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101712 as tb1_J101712"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101713 as tb1_J101713"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101714 as tb1_J101714"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101715 as tb1_J101715"
        ' Group 8, J101801 to J101815.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101801 as tb1_J101801"               '表中１)ｸ. 第７回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101802 as tb1_J101802"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101803 as tb1_J101803"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101804 as tb1_J101804"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101805 as tb1_J101805"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101806 as tb1_J101806"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101807 as tb1_J101807"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101808 as tb1_J101808"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101809 as tb1_J101809"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101810 as tb1_J101810"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101811 as tb1_J101811"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101812 as tb1_J101812"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101813 as tb1_J101813"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101814 as tb1_J101814"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101815 as tb1_J101815"
        ' Group 0 (J1010xx) follows group 8, then group 9 (J1019xx). Groups are therefore read in
        ' the order 1 to 8, 0, 9, which is also their column order in the result.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101001 as tb1_J101001"               '表中１)ｹ. 合計
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101002 as tb1_J101002"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101003 as tb1_J101003"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101004 as tb1_J101004"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101005 as tb1_J101005"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101006 as tb1_J101006"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101007 as tb1_J101007"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101008 as tb1_J101008"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101009 as tb1_J101009"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101010 as tb1_J101010"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101011 as tb1_J101011"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101012 as tb1_J101012"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101013 as tb1_J101013"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101014 as tb1_J101014"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101015 as tb1_J101015"
        ' Group 9 closes tb1's columns; the next item switches to tb2 and needs no change in comma
        ' handling.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101901 as tb1_J101901"               '表中１)ｺ. 返納額計
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101902 as tb1_J101902"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101903 as tb1_J101903"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101904 as tb1_J101904"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101905 as tb1_J101905"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101906 as tb1_J101906"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101907 as tb1_J101907"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101908 as tb1_J101908"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101909 as tb1_J101909"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101910 as tb1_J101910"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101911 as tb1_J101911"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101912 as tb1_J101912"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101913 as tb1_J101913"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101914 as tb1_J101914"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101915 as tb1_J101915"

        ' tb2 repeats tb1's layout with J201 names and tb2_ aliases. Its rows come from JISYFINP2,
        ' matched on the same NENDO, TCD and HCD.
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201101 as tb2_J201101"               '表中（２）ｱ. 集計
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201102 as tb2_J201102"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201103 as tb2_J201103"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201104 as tb2_J201104"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201105 as tb2_J201105"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201106 as tb2_J201106"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201107 as tb2_J201107"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201108 as tb2_J201108"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201109 as tb2_J201109"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201110 as tb2_J201110"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201111 as tb2_J201111"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201112 as tb2_J201112"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201113 as tb2_J201113"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201114 as tb2_J201114"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201115 as tb2_J201115"

        ' Group 2 of tb2, J201201 to J201215.
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201201 as tb2_J201201"               '表中（２）ｲ. 第１回 被保険者資格喪失に伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201202 as tb2_J201202"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201203 as tb2_J201203"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201204 as tb2_J201204"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201205 as tb2_J201205"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201206 as tb2_J201206"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201207 as tb2_J201207"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201208 as tb2_J201208"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201209 as tb2_J201209"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201210 as tb2_J201210"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201211 as tb2_J201211"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201212 as tb2_J201212"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201213 as tb2_J201213"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201214 as tb2_J201214"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201215 as tb2_J201215"

        ' Group 3 of tb2, J201301 to J201315.
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201301 as tb2_J201301"               '表中（２）ｳ. 第２回 単価調整による返納金額
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201302 as tb2_J201302"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201303 as tb2_J201303"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201304 as tb2_J201304"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201305 as tb2_J201305"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201306 as tb2_J201306"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201307 as tb2_J201307"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201308 as tb2_J201308"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201309 as tb2_J201309"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201310 as tb2_J201310"


        Sql_Select_Set = Sql_Select_Set & ",tb2.J201311 as tb2_J201311"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201312 as tb2_J201312"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201313 as tb2_J201313"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201314 as tb2_J201314"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201315 as tb2_J201315"

        ' Group 4 of tb2, J201401 to J201415.
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201401 as tb2_J201401"               '表中（２）ｴ. 第３回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201402 as tb2_J201402"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201403 as tb2_J201403"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201404 as tb2_J201404"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201405 as tb2_J201405"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201406 as tb2_J201406"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201407 as tb2_J201407"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201408 as tb2_J201408"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201409 as tb2_J201409"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201410 as tb2_J201410"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201411 as tb2_J201411"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201412 as tb2_J201412"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201413 as tb2_J201413"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201414 as tb2_J201414"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201415 as tb2_J201415"

        ' Group 5 of tb2, J201501 to J201515.
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201501 as tb2_J201501"               '表中（２）ｵ. 第４回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201502 as tb2_J201502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201503 as tb2_J201503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201504 as tb2_J201504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201505 as tb2_J201505"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201506 as tb2_J201506"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201507 as tb2_J201507"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201508 as tb2_J201508"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201509 as tb2_J201509"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201510 as tb2_J201510"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201511 as tb2_J201511"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201512 as tb2_J201512"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201513 as tb2_J201513"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201514 as tb2_J201514"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201515 as tb2_J201515"

        ' tb2 keeps a group 6 block (J2016xx), just as tb1 does.
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201601 as tb2_J201601"               '表中（２）ｶ. 第５回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201602 as tb2_J201602"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201603 as tb2_J201603"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201604 as tb2_J201604"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201605 as tb2_J201605"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201606 as tb2_J201606"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201607 as tb2_J201607"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201608 as tb2_J201608"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201609 as tb2_J201609"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201610 as tb2_J201610"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201611 as tb2_J201611"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201612 as tb2_J201612"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201613 as tb2_J201613"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201614 as tb2_J201614"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201615 as tb2_J201615"

        ' Group 7 of tb2, J201701 to J201715.
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201701 as tb2_J201701"               '表中（２）ｷ. 第６回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201702 as tb2_J201702"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201703 as tb2_J201703"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201704 as tb2_J201704"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201705 as tb2_J201705"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201706 as tb2_J201706"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201707 as tb2_J201707"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201708 as tb2_J201708"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201709 as tb2_J201709"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201710 as tb2_J201710"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201711 as tb2_J201711"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201712 as tb2_J201712"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201713 as tb2_J201713"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201714 as tb2_J201714"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201715 as tb2_J201715"

        ' Group 8 of tb2, J201801 to J201815.
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201801 as tb2_J201801"               '表中（２）ｸ. 第７回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201802 as tb2_J201802"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201803 as tb2_J201803"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201804 as tb2_J201804"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201805 as tb2_J201805"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201806 as tb2_J201806"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201807 as tb2_J201807"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201808 as tb2_J201808"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201809 as tb2_J201809"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201810 as tb2_J201810"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201811 as tb2_J201811"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201812 as tb2_J201812"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201813 as tb2_J201813"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201814 as tb2_J201814"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201815 as tb2_J201815"

        ' Group 0 of tb2 comes after group 8, following the same order as tb1.
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201001 as tb2_J201001"               '表中（２）ｹ. 合計
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201002 as tb2_J201002"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201003 as tb2_J201003"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201004 as tb2_J201004"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201005 as tb2_J201005"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201006 as tb2_J201006"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201007 as tb2_J201007"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201008 as tb2_J201008"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201009 as tb2_J201009"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201010 as tb2_J201010"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201011 as tb2_J201011"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201012 as tb2_J201012"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201013 as tb2_J201013"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201014 as tb2_J201014"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201015 as tb2_J201015"

        ' Group 9 of tb2 ends that table's columns.
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201901 as tb2_J201901"               '表中（２）ｺ. 返納額計
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201902 as tb2_J201902"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201903 as tb2_J201903"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201904 as tb2_J201904"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201905 as tb2_J201905"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201906 as tb2_J201906"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201907 as tb2_J201907"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201908 as tb2_J201908"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201909 as tb2_J201909"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201910 as tb2_J201910"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201911 as tb2_J201911"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201912 as tb2_J201912"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201913 as tb2_J201913"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201914 as tb2_J201914"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201915 as tb2_J201915"

        ' tb3 follows the same naming with J301 names and tb3_ aliases, taken from JISYFINP3.
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301101 as tb3_J301101"               '表中（３）ｱ. 集計
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301102 as tb3_J301102"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301103 as tb3_J301103"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301104 as tb3_J301104"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301105 as tb3_J301105"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301106 as tb3_J301106"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301107 as tb3_J301107"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301108 as tb3_J301108"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301109 as tb3_J301109"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301110 as tb3_J301110"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301111 as tb3_J301111"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301112 as tb3_J301112"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301113 as tb3_J301113"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301114 as tb3_J301114"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301115 as tb3_J301115"

        ' Group 2 of tb3, J301201 to J301215.
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301201 as tb3_J301201"               '表中（３）ｲ. 第１回 被保険者資格喪失に伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301202 as tb3_J301202"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301203 as tb3_J301203"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301204 as tb3_J301204"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301205 as tb3_J301205"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301206 as tb3_J301206"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301207 as tb3_J301207"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301208 as tb3_J301208"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301209 as tb3_J301209"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301210 as tb3_J301210"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301211 as tb3_J301211"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301212 as tb3_J301212"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301213 as tb3_J301213"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301214 as tb3_J301214"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301215 as tb3_J301215"
        ' Group 3 of tb3, J301301 to J301315.
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301301 as tb3_J301301"               '表中（３）ｳ. 第２回 単価調整による返納金額
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301302 as tb3_J301302"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301303 as tb3_J301303"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301304 as tb3_J301304"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301305 as tb3_J301305"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301306 as tb3_J301306"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301307 as tb3_J301307"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301308 as tb3_J301308"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301309 as tb3_J301309"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301310 as tb3_J301310"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301311 as tb3_J301311"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301312 as tb3_J301312"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301313 as tb3_J301313"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301314 as tb3_J301314"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301315 as tb3_J301315"

        ' Group 4 of tb3, J301401 to J301415.
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301401 as tb3_J301401"               '表中（３）ｴ. 第３回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301402 as tb3_J301402"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301403 as tb3_J301403"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301404 as tb3_J301404"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301405 as tb3_J301405"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301406 as tb3_J301406"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301407 as tb3_J301407"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301408 as tb3_J301408"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301409 as tb3_J301409"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301410 as tb3_J301410"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301411 as tb3_J301411"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301412 as tb3_J301412"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301413 as tb3_J301413"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301414 as tb3_J301414"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301415 as tb3_J301415"

        ' Group 5 of tb3, J301501 to J301515.
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301501 as tb3_J301501"               '表中（３）ｵ. 第４回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301502 as tb3_J301502"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301503 as tb3_J301503"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301504 as tb3_J301504"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301505 as tb3_J301505"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301506 as tb3_J301506"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301507 as tb3_J301507"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301508 as tb3_J301508"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301509 as tb3_J301509"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301510 as tb3_J301510"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301511 as tb3_J301511"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301512 as tb3_J301512"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301513 as tb3_J301513"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301514 as tb3_J301514"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301515 as tb3_J301515"

        ' In tb3 the block after group 5 is group 7 (J3017xx). No J3016xx column is selected, so
        ' tb3 contributes groups 1 to 5, 7, 8, 0 and 9.
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301701 as tb3_J301701"               '表中（３）ｶ. 第５回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301702 as tb3_J301702"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301703 as tb3_J301703"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301704 as tb3_J301704"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301705 as tb3_J301705"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301706 as tb3_J301706"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301707 as tb3_J301707"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301708 as tb3_J301708"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301709 as tb3_J301709"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301710 as tb3_J301710"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301711 as tb3_J301711"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301712 as tb3_J301712"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301713 as tb3_J301713"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301714 as tb3_J301714"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301715 as tb3_J301715"

        ' Group 8 of tb3, J301801 to J301815.
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301801 as tb3_J301801"               '表中（３）ｷ. 第６回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301802 as tb3_J301802"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301803 as tb3_J301803"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301804 as tb3_J301804"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301805 as tb3_J301805"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301806 as tb3_J301806"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301807 as tb3_J301807"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301808 as tb3_J301808"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301809 as tb3_J301809"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301810 as tb3_J301810"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301811 as tb3_J301811"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301812 as tb3_J301812"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301813 as tb3_J301813"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301814 as tb3_J301814"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301815 as tb3_J301815"

        ' Group 0 of tb3 follows group 8, as in the other tables.
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301001 as tb3_J301001"               '表中（３）ｹ. 合計
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301002 as tb3_J301002"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301003 as tb3_J301003"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301004 as tb3_J301004"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301005 as tb3_J301005"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301006 as tb3_J301006"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301007 as tb3_J301007"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301008 as tb3_J301008"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301009 as tb3_J301009"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301010 as tb3_J301010"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301011 as tb3_J301011"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301012 as tb3_J301012"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301013 as tb3_J301013"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301014 as tb3_J301014"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301015 as tb3_J301015"

        ' Group 9 of tb3 ends that table's columns.
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301901 as tb3_J301901"               '表中（３）ｺ. 返納額計
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301902 as tb3_J301902"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301903 as tb3_J301903"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301904 as tb3_J301904"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301905 as tb3_J301905"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301906 as tb3_J301906"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301907 as tb3_J301907"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301908 as tb3_J301908"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301909 as tb3_J301909"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301910 as tb3_J301910"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301911 as tb3_J301911"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301912 as tb3_J301912"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301913 as tb3_J301913"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301914 as tb3_J301914"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301915 as tb3_J301915"

        ' tb4 mirrors tb3's selection with J401 names and tb4_ aliases, taken from JISYFINP4.
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401101 as tb4_J401101"               '表中（４）ｱ. 集計
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401102 as tb4_J401102"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401103 as tb4_J401103"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401104 as tb4_J401104"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401105 as tb4_J401105"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401106 as tb4_J401106"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401107 as tb4_J401107"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401108 as tb4_J401108"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401109 as tb4_J401109"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401110 as tb4_J401110"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401111 as tb4_J401111"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401112 as tb4_J401112"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401113 as tb4_J401113"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401114 as tb4_J401114"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401115 as tb4_J401115"

        ' Group 2 of tb4, J401201 to J401215.
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401201 as tb4_J401201"               '表中（４）ｲ. 第１回 被保険者資格喪失に伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401202 as tb4_J401202"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401203 as tb4_J401203"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401204 as tb4_J401204"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401205 as tb4_J401205"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401206 as tb4_J401206"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401207 as tb4_J401207"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401208 as tb4_J401208"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401209 as tb4_J401209"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401210 as tb4_J401210"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401211 as tb4_J401211"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401212 as tb4_J401212"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401213 as tb4_J401213"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401214 as tb4_J401214"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401215 as tb4_J401215"

        ' Group 3 of tb4, J401301 to J401315.
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401301 as tb4_J401301"               '表中（４）ｳ. 第２回 単価調整による返納金額
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401302 as tb4_J401302"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401303 as tb4_J401303"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401304 as tb4_J401304"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401305 as tb4_J401305"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401306 as tb4_J401306"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401307 as tb4_J401307"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401308 as tb4_J401308"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401309 as tb4_J401309"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401310 as tb4_J401310"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401311 as tb4_J401311"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401312 as tb4_J401312"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401313 as tb4_J401313"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401314 as tb4_J401314"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401315 as tb4_J401315"

        ' Group 4 of tb4, J401401 to J401415.
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401401 as tb4_J401401"               '表中（４）ｴ. 第３回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401402 as tb4_J401402"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401403 as tb4_J401403"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401404 as tb4_J401404"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401405 as tb4_J401405"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401406 as tb4_J401406"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401407 as tb4_J401407"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401408 as tb4_J401408"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401409 as tb4_J401409"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401410 as tb4_J401410"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401411 as tb4_J401411"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401412 as tb4_J401412"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401413 as tb4_J401413"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401414 as tb4_J401414"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401415 as tb4_J401415"

        ' Group 5 of tb4, J401501 to J401515.
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401501 as tb4_J401501"               '表中（４）ｵ. 第４回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401502 as tb4_J401502"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401503 as tb4_J401503"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401504 as tb4_J401504"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401505 as tb4_J401505"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401506 as tb4_J401506"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401507 as tb4_J401507"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401508 as tb4_J401508"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401509 as tb4_J401509"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401510 as tb4_J401510"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401511 as tb4_J401511"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401512 as tb4_J401512"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401513 as tb4_J401513"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401514 as tb4_J401514"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401515 as tb4_J401515"

        ' As in tb3, this block is group 7 (J4017xx); no J4016xx column is selected.
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401701 as tb4_J401701"               '表中（４）ｶ. 第５回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401702 as tb4_J401702"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401703 as tb4_J401703"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401704 as tb4_J401704"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401705 as tb4_J401705"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401706 as tb4_J401706"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401707 as tb4_J401707"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401708 as tb4_J401708"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401709 as tb4_J401709"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401710 as tb4_J401710"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401711 as tb4_J401711"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401712 as tb4_J401712"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401713 as tb4_J401713"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401714 as tb4_J401714"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401715 as tb4_J401715"

        ' Group 8 of tb4, J401801 to J401815.
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401801 as tb4_J401801"               '表中（４）ｷ. 第６回 単価調整及び受領委任払いに伴う調整
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401802 as tb4_J401802"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401803 as tb4_J401803"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401804 as tb4_J401804"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401805 as tb4_J401805"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401806 as tb4_J401806"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401807 as tb4_J401807"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401808 as tb4_J401808"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401809 as tb4_J401809"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401810 as tb4_J401810"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401811 as tb4_J401811"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401812 as tb4_J401812"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401813 as tb4_J401813"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401814 as tb4_J401814"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401815 as tb4_J401815"

        ' Group 0 of tb4 follows group 8.
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401001 as tb4_J401001"               '表中（４）ｹ. 合計
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401002 as tb4_J401002"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401003 as tb4_J401003"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401004 as tb4_J401004"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401005 as tb4_J401005"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401006 as tb4_J401006"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401007 as tb4_J401007"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401008 as tb4_J401008"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401009 as tb4_J401009"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401010 as tb4_J401010"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401011 as tb4_J401011"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401012 as tb4_J401012"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401013 as tb4_J401013"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401014 as tb4_J401014"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401015 as tb4_J401015"

        ' Group 9 of tb4 ends the J-table columns; the scalar subqueries follow.
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401901 as tb4_J401901"               '表中（４）ｺ. 返納額計
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401902 as tb4_J401902"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401903 as tb4_J401903"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401904 as tb4_J401904"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401905 as tb4_J401905"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401906 as tb4_J401906"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401907 as tb4_J401907"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401908 as tb4_J401908"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401909 as tb4_J401909"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401910 as tb4_J401910"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401911 as tb4_J401911"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401912 as tb4_J401912"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401913 as tb4_J401913"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401914 as tb4_J401914"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401915 as tb4_J401915"

        ' Each of these items is a correlated scalar subquery on JISY08F222, keyed on the current
        ' tb1 row's NENDO, TCD and HCD. It yields NULL when no row matches and makes the whole
        ' statement fail if more than one row matches. These columns keep plain names such as
        ' J1501, with no table prefix.
        Sql_Select_Set = Sql_Select_Set & ",(select J1501 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1501"    '一般分（２）ｿ. 費用額の再掲（※１）
        Sql_Select_Set = Sql_Select_Set & ",(select J1502 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1502"
        Sql_Select_Set = Sql_Select_Set & ",(select J1503 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1503"
        Sql_Select_Set = Sql_Select_Set & ",(select J1504 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1504"
        Sql_Select_Set = Sql_Select_Set & ",(select J1505 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1505"

        ' After J1506 this set skips to J1508; J1507 is not selected.
        Sql_Select_Set = Sql_Select_Set & ",(select J1506 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1506"

        Sql_Select_Set = Sql_Select_Set & ",(select J1508 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1508"
        Sql_Select_Set = Sql_Select_Set & ",(select J1509 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1509"
        ' This set is J3501 to J3505, J3508, J3509 and J0151; J3506 and J3507 are not selected.
        Sql_Select_Set = Sql_Select_Set & ",(select J3501 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3501"    '退職分（２）ｿ. 費用額の再掲（※１）
        Sql_Select_Set = Sql_Select_Set & ",(select J3502 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3502"
        Sql_Select_Set = Sql_Select_Set & ",(select J3503 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3503"
        Sql_Select_Set = Sql_Select_Set & ",(select J3504 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3504"
        Sql_Select_Set = Sql_Select_Set & ",(select J3505 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3505"

        Sql_Select_Set = Sql_Select_Set & ",(select J3508 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3508"
        Sql_Select_Set = Sql_Select_Set & ",(select J3509 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3509"
        ' J0151 is read with the same key match as the others, though it does not follow their
        ' numbering.
        Sql_Select_Set = Sql_Select_Set & ",(select J0151 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J0151"
        ' Same shape as the first set: J2501 to J2506, J2508 and J2509.
        Sql_Select_Set = Sql_Select_Set & ",(select J2501 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2501"    '療養給付分（２）ｿ. 費用額の再掲（※１）
        Sql_Select_Set = Sql_Select_Set & ",(select J2502 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2502"
        Sql_Select_Set = Sql_Select_Set & ",(select J2503 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2503"
        Sql_Select_Set = Sql_Select_Set & ",(select J2504 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2504"
        Sql_Select_Set = Sql_Select_Set & ",(select J2505 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2505"

        ' J2507 is not selected; the set continues with J2508.
        Sql_Select_Set = Sql_Select_Set & ",(select J2506 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2506"

        Sql_Select_Set = Sql_Select_Set & ",(select J2508 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2508"
        Sql_Select_Set = Sql_Select_Set & ",(select J2509 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2509"
        ' J4501 to J4505, J4508 and J4509. Every subquery repeats the same key condition, so a
        ' change to the key must be made on each of them.
        Sql_Select_Set = Sql_Select_Set & ",(select J4501 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4501"    '合計（２）ｿ. 費用額の再掲（※１）
        Sql_Select_Set = Sql_Select_Set & ",(select J4502 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4502"
        Sql_Select_Set = Sql_Select_Set & ",(select J4503 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4503"
        Sql_Select_Set = Sql_Select_Set & ",(select J4504 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4504"
        Sql_Select_Set = Sql_Select_Set & ",(select J4505 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4505"

        Sql_Select_Set = Sql_Select_Set & ",(select J4508 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4508"
        Sql_Select_Set = Sql_Select_Set & ",(select J4509 from JISY08F222 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4509"

        ' hm1 comes from a LEFT JOIN, so these columns are NULL when the master has no row for the
        ' TCD and HCD pair.
        Sql_Select_Set = Sql_Select_Set & ", hm1.TNM as hm1_TNM"                     '都道府県名称    保険者マスタ  通番３
        Sql_Select_Set = Sql_Select_Set & ", hm1.HNM as hm1_HNM"                     '保険者名称      保険者マスタ  通番３
        ' tm1 is matched on TCD alone, so every row of one request carries the same tm1_TNM.
        Sql_Select_Set = Sql_Select_Set & ", tm1.TNM as tm1_TNM"                     '都道府県名称    ﾕｰｻﾞｰ会社ﾏｽﾀ 通番１
        ' Uses oldhcd when it is greater than zero, otherwise hcd, formatted as three zero-padded
        ' digits; FM suppresses the leading sign space. Examples: oldhcd 42 gives 042; oldhcd 0
        ' with hcd 5 gives 005. A NULL oldhcd fails the greater-than test and also falls back to
        ' hcd.
        Sql_Select_Set = Sql_Select_Set & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"                     '保険者番号      保険者マスタ  通番３
        ' jm1 fields are NULL when no 状況F row exists for the key with DIV J.
        Sql_Select_Set = Sql_Select_Set & ", jm1.印刷F as jm1_印刷F"  '状況F 20140530 追加
        Sql_Select_Set = Sql_Select_Set & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"  '状況F 20140530 追加
        ' The time is sent as 24-hour text, for example 14:05:09, so the report receives a string
        ' rather than a time value.
        Sql_Select_Set = Sql_Select_Set & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"  '状況F 20140530 追加
        ' gm1, gm2 and gm3 give the GENGO and SDATE of the GENGO row whose range contains gﾈﾝﾄﾞ,
        ' gﾈﾝｹﾞﾂ and wk_ShrDate respectively.
        Sql_Select_Set = Sql_Select_Set & ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm3.SDATE as gm3_SDATE"
        ' Numbers 0, 1 to 299 and 999 step back three months from gﾈﾝｹﾞﾂ; all others step back
        ' two. With gﾈﾝｹﾞﾂ in month 3 of 2015, number 150 gives month 12 of 2014 and number 300
        ' gives month 1 of 2015. IIf evaluates both DateAdd calls and returns Object, which is
        ' converted back to Date on assignment. DateAdd clamps the day to the target month's end,
        ' so day 31 of month 5 minus three months lands on day 28 of month 2.
        Dim wk_ShrDate As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date is concatenated through the VB string conversion, which follows the current
        ' culture and omits a midnight time. So stuki arrives as culture-formatted text, while the
        ' gm3 join uses the fixed yyyyMMdd form.
        Sql_Select_Set = Sql_Select_Set & ",'" & wk_ShrDate & "' as stuki"

        ' tb1 anchors the query: the filters, the join keys and every subquery key come from its
        ' NENDO, TCD and HCD.
        Sql_Select_Set = Sql_Select_Set & " from JISYFINP1 as tb1"
        ' INNER JOINs keep an HCD only if JISYFINP1 to JISYFINP4 all hold a row for the same
        ' NENDO, TCD and HCD. An absent row in any of them drops that HCD from the report.
        Sql_Select_Set = Sql_Select_Set & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        Sql_Select_Set = Sql_Select_Set & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        Sql_Select_Set = Sql_Select_Set & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' From here on the LEFT JOINs never drop tb1 rows, but a lookup that matches several rows
        ' repeats the tb1 row once per match.
        Sql_Select_Set = Sql_Select_Set & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' Prefecture-level master matched by TCD only; its TNM feeds tm1_TNM.
        Sql_Select_Set = Sql_Select_Set & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The derived table groups 状況F on all of its selected columns, which only merges rows
        ' identical in every one of them. Rows that differ in 印刷F, ﾁｪｯｸ日付 or ﾁｪｯｸ時間 stay separate,
        ' and each one duplicates the joined row. Only rows with DIV J take part.
        Sql_Select_Set = Sql_Select_Set & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"   '状況F 20140530
        ' The GENGO joins are not tied to tb1. Each one checks that SDATE and EDATE, inclusive at
        ' both ends, enclose the date written as yyyyMMdd text, for example 20140401, so the same
        ' GENGO values appear on every row. The text comparison orders dates correctly because the
        ' format is fixed-width year, month, day.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same range test for gﾈﾝｹﾞﾂ, for example 20150301.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Same test for the shifted date; in the earlier example this is 20141201 for number 150
        ' or 20150101 for number 300.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm3 on gm3.SDATE <= '" & wk_ShrDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wk_ShrDate.ToString("yyyyMMdd") & "'"
        ' Filters on NENDO and TCD only, so every HCD under that TCD is returned. gﾈﾝﾄﾞ goes
        ' through the culture-dependent Date to String conversion here, unlike the yyyyMMdd form
        ' above, so the format of the quoted value follows the server culture. TCD is inserted as
        ' an unquoted integer.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Sets the order in which rows reach the report, unless the .rdlc applies its own sorting.
        Sql_Select_Set = Sql_Select_Set & " order by tb1.hcd"
        ' The statement ends with a semicolon and is passed to ExecuteSql3 as written.
        Sql_Select_Set = Sql_Select_Set & ";"
    End Function
    ''' <summary>
    ''' Shows two strings in a browser alert by writing a script block into the current response.
    ''' JavaScriptStringEncode escapes quotes, backslashes and control characters, so an exception
    ''' message containing an apostrophe or a line break cannot end the single-quoted literal early.
    ''' The VB literal \n reaches the browser as backslash-n, which JavaScript reads as a line break
    ''' between the two parts.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Response.Write("<script language=javascript>")
        Response.Write("alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');")
        ' Built from two pieces, this writes the closing </script> tag.
        Response.Write("<" & "/script>")
    End Sub


End Class
