' Serves a PDF report. On each request the page reads its parameters from the Param_Struct held in
' session and builds one SELECT over the four JISYFINP tables and several lookup tables. It runs
' the query through OdbcDbIf and streams the result as rendered by the local report J07015F印.rdlc.
' Page_Load copies the session values into page fields before calling Sql_Select_Set, which reads
' those fields for the query's filters and date lookups, so that order must be kept. The first
' result table is bound to the report as DataSet1, rendered in memory to PDF bytes and written as
' the whole response, which Response.End then closes. Failures on that path reach the browser as
' an alert from JMsgBox, and the Finally block disconnects on every exit from the Try.
Imports Microsoft.Reporting.WebForms

Public Class J07015F印

    Inherits System.Web.UI.Page

    Dim guserid As String
    ''' <summary>
    ''' Copied from the session in Page_Load. Sql_Select_Set appends it unquoted as the TCD filter,
    ''' so every printed row carries this TCD.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Not used as a row filter, since the query returns every HCD for the chosen NENDO and TCD.
    ''' Its only effect on the output is whether stuki lies three or two months before gﾈﾝｹﾞﾂ.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Drives the gm2 GENGO lookup directly. Shifted back by Sql_Select_Set, it also drives the
    ''' stuki column and the gm3 lookup.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Used twice in the query: as an eight-digit yyyyMMdd literal for the gm1 GENGO range, and
    ''' through VB's default Date-to-String conversion for the tb1.NENDO match.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String

    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gupdchk(8) As String
    Dim gchkkey As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Does all the page's work in one pass with no IsPostBack check, so every request, postbacks
    ''' included, re-runs the query and sends a fresh PDF. On success Response.End ends the request,
    ''' so the .aspx markup is never sent.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'ｾｯｼｮﾝﾁｪｯｸ
        If Session("Param") Is Nothing Then
            ' Redirect with a single argument ends the response by raising ThreadAbortException
            ' here, outside the Try below. The code that reads pm therefore never runs without a
            ' session structure.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' If the Param entry holds anything other than a ClsCommon.Param_Struct, this cast
            ' throws InvalidCastException, and nothing in this method catches it.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Values are copied into page fields because Sql_Select_Set reads the fields, not pm. The
        ' copy must finish before Sql_Select_Set is called below.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' Both are Date values. The query uses gﾈﾝﾄﾞ both for the NENDO match and inside a
        ' date-range lookup, so it must hold a full date.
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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical folder of the application root; the fixed report file name is appended to it
        ' when the viewer is set up.
        Dim RDLCPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        ' Created before the Try so the Finally block can reach it on every path out of the Try,
        ' including a failure inside Connect.
        Dim odbc As New OdbcDbIf
        ' This empty DataSet is replaced by the one ExecuteSql3 returns, and only that result's
        ' first table is used.
        Dim ds1 As New DataSet("DataSet1")
        ' Carries the query result into the local report. Its Name, set later, must equal the
        ' dataset name defined inside the rdlc file or the report finds no data.
        Dim ds2 As New ReportDataSource()

        'SQL文取得関数呼出し
        Dim strSQL As String
        ' Built before the Try from the fields copied above. Building the string touches no
        ' database.
        strSQL = Sql_Select_Set()

        ' Database and rendering work share one Try, so any failure is shown through JMsgBox and
        ' the connection is released by Finally.
        Try
            ' データベースに接続
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            'ﾃﾞｰﾀセットとコネクションを設定、CommandタイプをTextとし、クエリを設定する
            ds1 = odbc.ExecuteSql3(strSQL, -1)

            ' Reset drops any report definition and data sources the viewer still holds. The
            ' single Add below then leaves exactly one source named DataSet1.
            ReportViewer1.Reset()
            ' The report file name is fixed here, so moving or renaming J07015F印.rdlc means
            ' changing this line.
            ReportViewer1.LocalReport.ReportPath = RDLCPath + "J07015F印.rdlc"
            ds2.Name = "DataSet1"
            ' Only the first table is bound. Report fields match columns by the alias names
            ' produced in Sql_Select_Set, such as tb1_J101101 or hm1_hcd, so renaming an alias
            ' means changing the report too.
            ds2.Value = ds1.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(ds2)

            Dim b As Byte()
            ' Rendering happens entirely on the server. The deviceInfo argument is Nothing so PDF
            ' defaults apply, and the five output arguments after it are discarded.
            b = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The content type is set only after Render succeeds. If rendering throws, the
            ' response is still an ordinary HTML page, so the JMsgBox alert can run in the
            ' browser.
            Response.ContentType = "Application/pdf"
            ' The PDF bytes form the whole body. No file name or Content-Disposition header is
            ' set, so the browser decides whether to show or save the document.
            Response.BinaryWrite(b)
            ' Response.End stops the page by raising ThreadAbortException. The first Catch below
            ' absorbs it, and Finally still disconnects.
            Response.End()

            ds1.Dispose()
            ds2 = Nothing

        Catch ex As Threading.ThreadAbortException
            '何もしない（Response.Endによる例外なので無視する）
        Catch ex As Exception
            ' Any other failure, whether in connecting, in the query or in rendering, becomes an
            ' alert with the method name and the exception message. Exit Sub leaves only after
            ' Finally has disconnected, and the page's own markup is then rendered after the
            ' script.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' データベースから切断
            odbc.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the whole SELECT as one string by repeated appends. Each table column is aliased as
    ''' its table alias, an underscore and its column name, which keeps report field names unique
    ''' across the joined tables. The inner joins give one row per HCD of the chosen NENDO and TCD
    ''' that exists in all four JISYFINP tables; the left joins below can add more.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String

        strSQL = ""
        strSQL = "select "
        ' The key columns are taken from tb1 only. tb2 to tb4 are joined on these same three
        ' columns, so their key values are identical.
        strSQL = strSQL & " tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"

        ' tb1 columns come in blocks of 15, and within a block the last two digits run 01 to 15.
        ' The digit before those two names the block, and for tb1 and tb2 the blocks run 1 to 8,
        ' then 0, then 9: ten blocks and 150 columns per table.
        strSQL = strSQL & ",tb1.J101101 as tb1_J101101"
        strSQL = strSQL & ",tb1.J101102 as tb1_J101102"
        strSQL = strSQL & ",tb1.J101103 as tb1_J101103"
        strSQL = strSQL & ",tb1.J101104 as tb1_J101104"
        strSQL = strSQL & ",tb1.J101105 as tb1_J101105"
        strSQL = strSQL & ",tb1.J101106 as tb1_J101106"
        strSQL = strSQL & ",tb1.J101107 as tb1_J101107"
        strSQL = strSQL & ",tb1.J101108 as tb1_J101108"
        strSQL = strSQL & ",tb1.J101109 as tb1_J101109"
        strSQL = strSQL & ",tb1.J101110 as tb1_J101110"
        strSQL = strSQL & ",tb1.J101111 as tb1_J101111"
        strSQL = strSQL & ",tb1.J101112 as tb1_J101112"
        strSQL = strSQL & ",tb1.J101113 as tb1_J101113"
        strSQL = strSQL & ",tb1.J101114 as tb1_J101114"
        strSQL = strSQL & ",tb1.J101115 as tb1_J101115"

        strSQL = strSQL & ",tb1.J101201 as tb1_J101201"
        strSQL = strSQL & ",tb1.J101202 as tb1_J101202"
        strSQL = strSQL & ",tb1.J101203 as tb1_J101203"
        strSQL = strSQL & ",tb1.J101204 as tb1_J101204"
        strSQL = strSQL & ",tb1.J101205 as tb1_J101205"
        strSQL = strSQL & ",tb1.J101206 as tb1_J101206"
        strSQL = strSQL & ",tb1.J101207 as tb1_J101207"
        strSQL = strSQL & ",tb1.J101208 as tb1_J101208"
        strSQL = strSQL & ",tb1.J101209 as tb1_J101209"
        strSQL = strSQL & ",tb1.J101210 as tb1_J101210"
        strSQL = strSQL & ",tb1.J101211 as tb1_J101211"
        strSQL = strSQL & ",tb1.J101212 as tb1_J101212"
        strSQL = strSQL & ",tb1.J101213 as tb1_J101213"
        strSQL = strSQL & ",tb1.J101214 as tb1_J101214"
        strSQL = strSQL & ",tb1.J101215 as tb1_J101215"

        strSQL = strSQL & ",tb1.J101301 as tb1_J101301"
        strSQL = strSQL & ",tb1.J101302 as tb1_J101302"
        strSQL = strSQL & ",tb1.J101303 as tb1_J101303"
        strSQL = strSQL & ",tb1.J101304 as tb1_J101304"
        strSQL = strSQL & ",tb1.J101305 as tb1_J101305"
        strSQL = strSQL & ",tb1.J101306 as tb1_J101306"
        strSQL = strSQL & ",tb1.J101307 as tb1_J101307"
        strSQL = strSQL & ",tb1.J101308 as tb1_J101308"
        strSQL = strSQL & ",tb1.J101309 as tb1_J101309"
        strSQL = strSQL & ",tb1.J101310 as tb1_J101310"
        strSQL = strSQL & ",tb1.J101311 as tb1_J101311"
        strSQL = strSQL & ",tb1.J101312 as tb1_J101312"
        strSQL = strSQL & ",tb1.J101313 as tb1_J101313"
        strSQL = strSQL & ",tb1.J101314 as tb1_J101314"
        strSQL = strSQL & ",tb1.J101315 as tb1_J101315"

        strSQL = strSQL & ",tb1.J101401 as tb1_J101401"
        strSQL = strSQL & ",tb1.J101402 as tb1_J101402"
        strSQL = strSQL & ",tb1.J101403 as tb1_J101403"
        strSQL = strSQL & ",tb1.J101404 as tb1_J101404"
        strSQL = strSQL & ",tb1.J101405 as tb1_J101405"
        strSQL = strSQL & ",tb1.J101406 as tb1_J101406"
        strSQL = strSQL & ",tb1.J101407 as tb1_J101407"
        strSQL = strSQL & ",tb1.J101408 as tb1_J101408"
        strSQL = strSQL & ",tb1.J101409 as tb1_J101409"
        strSQL = strSQL & ",tb1.J101410 as tb1_J101410"
        strSQL = strSQL & ",tb1.J101411 as tb1_J101411"
        strSQL = strSQL & ",tb1.J101412 as tb1_J101412"
        strSQL = strSQL & ",tb1.J101413 as tb1_J101413"
        strSQL = strSQL & ",tb1.J101414 as tb1_J101414"
        strSQL = strSQL & ",tb1.J101415 as tb1_J101415"

        strSQL = strSQL & ",tb1.J101501 as tb1_J101501"
        strSQL = strSQL & ",tb1.J101502 as tb1_J101502"
        strSQL = strSQL & ",tb1.J101503 as tb1_J101503"
        strSQL = strSQL & ",tb1.J101504 as tb1_J101504"
        strSQL = strSQL & ",tb1.J101505 as tb1_J101505"
        strSQL = strSQL & ",tb1.J101506 as tb1_J101506"
        strSQL = strSQL & ",tb1.J101507 as tb1_J101507"
        strSQL = strSQL & ",tb1.J101508 as tb1_J101508"
        strSQL = strSQL & ",tb1.J101509 as tb1_J101509"
        strSQL = strSQL & ",tb1.J101510 as tb1_J101510"
        strSQL = strSQL & ",tb1.J101511 as tb1_J101511"
        strSQL = strSQL & ",tb1.J101512 as tb1_J101512"
        strSQL = strSQL & ",tb1.J101513 as tb1_J101513"
        strSQL = strSQL & ",tb1.J101514 as tb1_J101514"
        strSQL = strSQL & ",tb1.J101515 as tb1_J101515"

        strSQL = strSQL & ",tb1.J101601 as tb1_J101601"
        strSQL = strSQL & ",tb1.J101602 as tb1_J101602"
        strSQL = strSQL & ",tb1.J101603 as tb1_J101603"
        strSQL = strSQL & ",tb1.J101604 as tb1_J101604"
        strSQL = strSQL & ",tb1.J101605 as tb1_J101605"
        strSQL = strSQL & ",tb1.J101606 as tb1_J101606"
        strSQL = strSQL & ",tb1.J101607 as tb1_J101607"
        strSQL = strSQL & ",tb1.J101608 as tb1_J101608"
        strSQL = strSQL & ",tb1.J101609 as tb1_J101609"
        strSQL = strSQL & ",tb1.J101610 as tb1_J101610"
        strSQL = strSQL & ",tb1.J101611 as tb1_J101611"
        strSQL = strSQL & ",tb1.J101612 as tb1_J101612"
        strSQL = strSQL & ",tb1.J101613 as tb1_J101613"
        strSQL = strSQL & ",tb1.J101614 as tb1_J101614"
        strSQL = strSQL & ",tb1.J101615 as tb1_J101615"

        strSQL = strSQL & ",tb1.J101701 as tb1_J101701"
        strSQL = strSQL & ",tb1.J101702 as tb1_J101702"
        strSQL = strSQL & ",tb1.J101703 as tb1_J101703"
        strSQL = strSQL & ",tb1.J101704 as tb1_J101704"
        strSQL = strSQL & ",tb1.J101705 as tb1_J101705"
        strSQL = strSQL & ",tb1.J101706 as tb1_J101706"
        strSQL = strSQL & ",tb1.J101707 as tb1_J101707"
        strSQL = strSQL & ",tb1.J101708 as tb1_J101708"
        strSQL = strSQL & ",tb1.J101709 as tb1_J101709"
        strSQL = strSQL & ",tb1.J101710 as tb1_J101710"
        strSQL = strSQL & ",tb1.J101711 as tb1_J101711"
        strSQL = strSQL & ",tb1.J101712 as tb1_J101712"
        strSQL = strSQL & ",tb1.J101713 as tb1_J101713"
        strSQL = strSQL & ",tb1.J101714 as tb1_J101714"
        strSQL = strSQL & ",tb1.J101715 as tb1_J101715"

        strSQL = strSQL & ",tb1.J101801 as tb1_J101801"
        strSQL = strSQL & ",tb1.J101802 as tb1_J101802"
        strSQL = strSQL & ",tb1.J101803 as tb1_J101803"
        strSQL = strSQL & ",tb1.J101804 as tb1_J101804"
        strSQL = strSQL & ",tb1.J101805 as tb1_J101805"
        strSQL = strSQL & ",tb1.J101806 as tb1_J101806"
        strSQL = strSQL & ",tb1.J101807 as tb1_J101807"
        strSQL = strSQL & ",tb1.J101808 as tb1_J101808"
        strSQL = strSQL & ",tb1.J101809 as tb1_J101809"
        strSQL = strSQL & ",tb1.J101810 as tb1_J101810"
        strSQL = strSQL & ",tb1.J101811 as tb1_J101811"
        strSQL = strSQL & ",tb1.J101812 as tb1_J101812"
        strSQL = strSQL & ",tb1.J101813 as tb1_J101813"
        strSQL = strSQL & ",tb1.J101814 as tb1_J101814"
        strSQL = strSQL & ",tb1.J101815 as tb1_J101815"

        ' Block 0 comes after block 8 rather than before block 1. The report binds by name, so
        ' this order sets only the DataTable's column order, not which value a field shows.
        strSQL = strSQL & ",tb1.J101001 as tb1_J101001"
        strSQL = strSQL & ",tb1.J101002 as tb1_J101002"
        strSQL = strSQL & ",tb1.J101003 as tb1_J101003"
        strSQL = strSQL & ",tb1.J101004 as tb1_J101004"
        strSQL = strSQL & ",tb1.J101005 as tb1_J101005"
        strSQL = strSQL & ",tb1.J101006 as tb1_J101006"
        strSQL = strSQL & ",tb1.J101007 as tb1_J101007"
        strSQL = strSQL & ",tb1.J101008 as tb1_J101008"
        strSQL = strSQL & ",tb1.J101009 as tb1_J101009"
        strSQL = strSQL & ",tb1.J101010 as tb1_J101010"
        strSQL = strSQL & ",tb1.J101011 as tb1_J101011"
        strSQL = strSQL & ",tb1.J101012 as tb1_J101012"
        strSQL = strSQL & ",tb1.J101013 as tb1_J101013"
        strSQL = strSQL & ",tb1.J101014 as tb1_J101014"
        strSQL = strSQL & ",tb1.J101015 as tb1_J101015"

        ' Block 9 closes tb1, and the next column starts tb2 with the same ten-block layout.
        strSQL = strSQL & ",tb1.J101901 as tb1_J101901"
        strSQL = strSQL & ",tb1.J101902 as tb1_J101902"
        strSQL = strSQL & ",tb1.J101903 as tb1_J101903"
        strSQL = strSQL & ",tb1.J101904 as tb1_J101904"
        strSQL = strSQL & ",tb1.J101905 as tb1_J101905"
        strSQL = strSQL & ",tb1.J101906 as tb1_J101906"
        strSQL = strSQL & ",tb1.J101907 as tb1_J101907"
        strSQL = strSQL & ",tb1.J101908 as tb1_J101908"
        strSQL = strSQL & ",tb1.J101909 as tb1_J101909"
        strSQL = strSQL & ",tb1.J101910 as tb1_J101910"
        strSQL = strSQL & ",tb1.J101911 as tb1_J101911"
        strSQL = strSQL & ",tb1.J101912 as tb1_J101912"
        strSQL = strSQL & ",tb1.J101913 as tb1_J101913"
        strSQL = strSQL & ",tb1.J101914 as tb1_J101914"
        strSQL = strSQL & ",tb1.J101915 as tb1_J101915"

        ' tb2 repeats the tb1 pattern, with J2 in place of J1 in the names and tb2_ as the alias
        ' prefix.
        strSQL = strSQL & ",tb2.J201101 as tb2_J201101"
        strSQL = strSQL & ",tb2.J201102 as tb2_J201102"
        strSQL = strSQL & ",tb2.J201103 as tb2_J201103"
        strSQL = strSQL & ",tb2.J201104 as tb2_J201104"
        strSQL = strSQL & ",tb2.J201105 as tb2_J201105"
        strSQL = strSQL & ",tb2.J201106 as tb2_J201106"
        strSQL = strSQL & ",tb2.J201107 as tb2_J201107"
        strSQL = strSQL & ",tb2.J201108 as tb2_J201108"
        strSQL = strSQL & ",tb2.J201109 as tb2_J201109"
        strSQL = strSQL & ",tb2.J201110 as tb2_J201110"
        strSQL = strSQL & ",tb2.J201111 as tb2_J201111"
        strSQL = strSQL & ",tb2.J201112 as tb2_J201112"
        strSQL = strSQL & ",tb2.J201113 as tb2_J201113"
        strSQL = strSQL & ",tb2.J201114 as tb2_J201114"
        strSQL = strSQL & ",tb2.J201115 as tb2_J201115"

        strSQL = strSQL & ",tb2.J201201 as tb2_J201201"
        strSQL = strSQL & ",tb2.J201202 as tb2_J201202"
        strSQL = strSQL & ",tb2.J201203 as tb2_J201203"
        strSQL = strSQL & ",tb2.J201204 as tb2_J201204"
        strSQL = strSQL & ",tb2.J201205 as tb2_J201205"
        strSQL = strSQL & ",tb2.J201206 as tb2_J201206"
        strSQL = strSQL & ",tb2.J201207 as tb2_J201207"
        strSQL = strSQL & ",tb2.J201208 as tb2_J201208"
        strSQL = strSQL & ",tb2.J201209 as tb2_J201209"
        strSQL = strSQL & ",tb2.J201210 as tb2_J201210"
        strSQL = strSQL & ",tb2.J201211 as tb2_J201211"
        strSQL = strSQL & ",tb2.J201212 as tb2_J201212"
        strSQL = strSQL & ",tb2.J201213 as tb2_J201213"
        strSQL = strSQL & ",tb2.J201214 as tb2_J201214"
        strSQL = strSQL & ",tb2.J201215 as tb2_J201215"

        strSQL = strSQL & ",tb2.J201301 as tb2_J201301"
        strSQL = strSQL & ",tb2.J201302 as tb2_J201302"
        strSQL = strSQL & ",tb2.J201303 as tb2_J201303"
        strSQL = strSQL & ",tb2.J201304 as tb2_J201304"
        strSQL = strSQL & ",tb2.J201305 as tb2_J201305"
        strSQL = strSQL & ",tb2.J201306 as tb2_J201306"
        strSQL = strSQL & ",tb2.J201307 as tb2_J201307"
        strSQL = strSQL & ",tb2.J201308 as tb2_J201308"
        strSQL = strSQL & ",tb2.J201309 as tb2_J201309"
        strSQL = strSQL & ",tb2.J201310 as tb2_J201310"
        strSQL = strSQL & ",tb2.J201311 as tb2_J201311"
        strSQL = strSQL & ",tb2.J201312 as tb2_J201312"
        strSQL = strSQL & ",tb2.J201313 as tb2_J201313"
        strSQL = strSQL & ",tb2.J201314 as tb2_J201314"
        strSQL = strSQL & ",tb2.J201315 as tb2_J201315"

        strSQL = strSQL & ",tb2.J201401 as tb2_J201401"
        strSQL = strSQL & ",tb2.J201402 as tb2_J201402"
        strSQL = strSQL & ",tb2.J201403 as tb2_J201403"
        strSQL = strSQL & ",tb2.J201404 as tb2_J201404"
        strSQL = strSQL & ",tb2.J201405 as tb2_J201405"
        strSQL = strSQL & ",tb2.J201406 as tb2_J201406"
        strSQL = strSQL & ",tb2.J201407 as tb2_J201407"
        strSQL = strSQL & ",tb2.J201408 as tb2_J201408"
        strSQL = strSQL & ",tb2.J201409 as tb2_J201409"
        strSQL = strSQL & ",tb2.J201410 as tb2_J201410"
        strSQL = strSQL & ",tb2.J201411 as tb2_J201411"
        strSQL = strSQL & ",tb2.J201412 as tb2_J201412"
        strSQL = strSQL & ",tb2.J201413 as tb2_J201413"
        strSQL = strSQL & ",tb2.J201414 as tb2_J201414"
        strSQL = strSQL & ",tb2.J201415 as tb2_J201415"

        strSQL = strSQL & ",tb2.J201501 as tb2_J201501"
        strSQL = strSQL & ",tb2.J201502 as tb2_J201502"
        strSQL = strSQL & ",tb2.J201503 as tb2_J201503"
        strSQL = strSQL & ",tb2.J201504 as tb2_J201504"
        strSQL = strSQL & ",tb2.J201505 as tb2_J201505"
        strSQL = strSQL & ",tb2.J201506 as tb2_J201506"
        strSQL = strSQL & ",tb2.J201507 as tb2_J201507"
        strSQL = strSQL & ",tb2.J201508 as tb2_J201508"
        strSQL = strSQL & ",tb2.J201509 as tb2_J201509"
        strSQL = strSQL & ",tb2.J201510 as tb2_J201510"
        strSQL = strSQL & ",tb2.J201511 as tb2_J201511"
        strSQL = strSQL & ",tb2.J201512 as tb2_J201512"
        strSQL = strSQL & ",tb2.J201513 as tb2_J201513"
        strSQL = strSQL & ",tb2.J201514 as tb2_J201514"
        strSQL = strSQL & ",tb2.J201515 as tb2_J201515"

        strSQL = strSQL & ",tb2.J201601 as tb2_J201601"
        strSQL = strSQL & ",tb2.J201602 as tb2_J201602"
        strSQL = strSQL & ",tb2.J201603 as tb2_J201603"
        strSQL = strSQL & ",tb2.J201604 as tb2_J201604"
        strSQL = strSQL & ",tb2.J201605 as tb2_J201605"
        strSQL = strSQL & ",tb2.J201606 as tb2_J201606"
        strSQL = strSQL & ",tb2.J201607 as tb2_J201607"
        strSQL = strSQL & ",tb2.J201608 as tb2_J201608"
        strSQL = strSQL & ",tb2.J201609 as tb2_J201609"
        strSQL = strSQL & ",tb2.J201610 as tb2_J201610"
        strSQL = strSQL & ",tb2.J201611 as tb2_J201611"
        strSQL = strSQL & ",tb2.J201612 as tb2_J201612"
        strSQL = strSQL & ",tb2.J201613 as tb2_J201613"
        strSQL = strSQL & ",tb2.J201614 as tb2_J201614"
        strSQL = strSQL & ",tb2.J201615 as tb2_J201615"

        strSQL = strSQL & ",tb2.J201701 as tb2_J201701"
        strSQL = strSQL & ",tb2.J201702 as tb2_J201702"
        strSQL = strSQL & ",tb2.J201703 as tb2_J201703"
        strSQL = strSQL & ",tb2.J201704 as tb2_J201704"
        strSQL = strSQL & ",tb2.J201705 as tb2_J201705"
        strSQL = strSQL & ",tb2.J201706 as tb2_J201706"
        strSQL = strSQL & ",tb2.J201707 as tb2_J201707"
        strSQL = strSQL & ",tb2.J201708 as tb2_J201708"
        strSQL = strSQL & ",tb2.J201709 as tb2_J201709"
        strSQL = strSQL & ",tb2.J201710 as tb2_J201710"
        strSQL = strSQL & ",tb2.J201711 as tb2_J201711"
        strSQL = strSQL & ",tb2.J201712 as tb2_J201712"
        strSQL = strSQL & ",tb2.J201713 as tb2_J201713"
        strSQL = strSQL & ",tb2.J201714 as tb2_J201714"
        strSQL = strSQL & ",tb2.J201715 as tb2_J201715"

        strSQL = strSQL & ",tb2.J201801 as tb2_J201801"
        strSQL = strSQL & ",tb2.J201802 as tb2_J201802"
        strSQL = strSQL & ",tb2.J201803 as tb2_J201803"
        strSQL = strSQL & ",tb2.J201804 as tb2_J201804"
        strSQL = strSQL & ",tb2.J201805 as tb2_J201805"
        strSQL = strSQL & ",tb2.J201806 as tb2_J201806"
        strSQL = strSQL & ",tb2.J201807 as tb2_J201807"
        strSQL = strSQL & ",tb2.J201808 as tb2_J201808"
        strSQL = strSQL & ",tb2.J201809 as tb2_J201809"
        strSQL = strSQL & ",tb2.J201810 as tb2_J201810"
        strSQL = strSQL & ",tb2.J201811 as tb2_J201811"
        strSQL = strSQL & ",tb2.J201812 as tb2_J201812"
        strSQL = strSQL & ",tb2.J201813 as tb2_J201813"
        strSQL = strSQL & ",tb2.J201814 as tb2_J201814"
        strSQL = strSQL & ",tb2.J201815 as tb2_J201815"

        strSQL = strSQL & ",tb2.J201001 as tb2_J201001"
        strSQL = strSQL & ",tb2.J201002 as tb2_J201002"
        strSQL = strSQL & ",tb2.J201003 as tb2_J201003"
        strSQL = strSQL & ",tb2.J201004 as tb2_J201004"
        strSQL = strSQL & ",tb2.J201005 as tb2_J201005"
        strSQL = strSQL & ",tb2.J201006 as tb2_J201006"
        strSQL = strSQL & ",tb2.J201007 as tb2_J201007"
        strSQL = strSQL & ",tb2.J201008 as tb2_J201008"
        strSQL = strSQL & ",tb2.J201009 as tb2_J201009"
        strSQL = strSQL & ",tb2.J201010 as tb2_J201010"
        strSQL = strSQL & ",tb2.J201011 as tb2_J201011"
        strSQL = strSQL & ",tb2.J201012 as tb2_J201012"
        strSQL = strSQL & ",tb2.J201013 as tb2_J201013"
        strSQL = strSQL & ",tb2.J201014 as tb2_J201014"
        strSQL = strSQL & ",tb2.J201015 as tb2_J201015"

        strSQL = strSQL & ",tb2.J201901 as tb2_J201901"
        strSQL = strSQL & ",tb2.J201902 as tb2_J201902"
        strSQL = strSQL & ",tb2.J201903 as tb2_J201903"
        strSQL = strSQL & ",tb2.J201904 as tb2_J201904"
        strSQL = strSQL & ",tb2.J201905 as tb2_J201905"
        strSQL = strSQL & ",tb2.J201906 as tb2_J201906"
        strSQL = strSQL & ",tb2.J201907 as tb2_J201907"
        strSQL = strSQL & ",tb2.J201908 as tb2_J201908"
        strSQL = strSQL & ",tb2.J201909 as tb2_J201909"
        strSQL = strSQL & ",tb2.J201910 as tb2_J201910"
        strSQL = strSQL & ",tb2.J201911 as tb2_J201911"
        strSQL = strSQL & ",tb2.J201912 as tb2_J201912"
        strSQL = strSQL & ",tb2.J201913 as tb2_J201913"
        strSQL = strSQL & ",tb2.J201914 as tb2_J201914"
        strSQL = strSQL & ",tb2.J201915 as tb2_J201915"

        ' tb3 has nine blocks, 1 to 5, 7, 8, 0 and 9, so no J3016 column appears in the result;
        ' that makes 135 columns.
        strSQL = strSQL & ",tb3.J301101 as tb3_J301101"
        strSQL = strSQL & ",tb3.J301102 as tb3_J301102"
        strSQL = strSQL & ",tb3.J301103 as tb3_J301103"
        strSQL = strSQL & ",tb3.J301104 as tb3_J301104"
        strSQL = strSQL & ",tb3.J301105 as tb3_J301105"
        strSQL = strSQL & ",tb3.J301106 as tb3_J301106"
        strSQL = strSQL & ",tb3.J301107 as tb3_J301107"
        strSQL = strSQL & ",tb3.J301108 as tb3_J301108"
        strSQL = strSQL & ",tb3.J301109 as tb3_J301109"
        strSQL = strSQL & ",tb3.J301110 as tb3_J301110"
        strSQL = strSQL & ",tb3.J301111 as tb3_J301111"
        strSQL = strSQL & ",tb3.J301112 as tb3_J301112"
        strSQL = strSQL & ",tb3.J301113 as tb3_J301113"
        strSQL = strSQL & ",tb3.J301114 as tb3_J301114"
        strSQL = strSQL & ",tb3.J301115 as tb3_J301115"

        strSQL = strSQL & ",tb3.J301201 as tb3_J301201"
        strSQL = strSQL & ",tb3.J301202 as tb3_J301202"
        strSQL = strSQL & ",tb3.J301203 as tb3_J301203"
        strSQL = strSQL & ",tb3.J301204 as tb3_J301204"
        strSQL = strSQL & ",tb3.J301205 as tb3_J301205"
        strSQL = strSQL & ",tb3.J301206 as tb3_J301206"
        strSQL = strSQL & ",tb3.J301207 as tb3_J301207"
        strSQL = strSQL & ",tb3.J301208 as tb3_J301208"
        strSQL = strSQL & ",tb3.J301209 as tb3_J301209"
        strSQL = strSQL & ",tb3.J301210 as tb3_J301210"
        strSQL = strSQL & ",tb3.J301211 as tb3_J301211"
        strSQL = strSQL & ",tb3.J301212 as tb3_J301212"
        strSQL = strSQL & ",tb3.J301213 as tb3_J301213"
        strSQL = strSQL & ",tb3.J301214 as tb3_J301214"
        strSQL = strSQL & ",tb3.J301215 as tb3_J301215"

        strSQL = strSQL & ",tb3.J301301 as tb3_J301301"
        strSQL = strSQL & ",tb3.J301302 as tb3_J301302"
        strSQL = strSQL & ",tb3.J301303 as tb3_J301303"
        strSQL = strSQL & ",tb3.J301304 as tb3_J301304"
        strSQL = strSQL & ",tb3.J301305 as tb3_J301305"
        strSQL = strSQL & ",tb3.J301306 as tb3_J301306"
        strSQL = strSQL & ",tb3.J301307 as tb3_J301307"
        strSQL = strSQL & ",tb3.J301308 as tb3_J301308"
        strSQL = strSQL & ",tb3.J301309 as tb3_J301309"
        strSQL = strSQL & ",tb3.J301310 as tb3_J301310"
        strSQL = strSQL & ",tb3.J301311 as tb3_J301311"
        strSQL = strSQL & ",tb3.J301312 as tb3_J301312"
        strSQL = strSQL & ",tb3.J301313 as tb3_J301313"
        strSQL = strSQL & ",tb3.J301314 as tb3_J301314"
        strSQL = strSQL & ",tb3.J301315 as tb3_J301315"

        strSQL = strSQL & ",tb3.J301401 as tb3_J301401"
        strSQL = strSQL & ",tb3.J301402 as tb3_J301402"
        strSQL = strSQL & ",tb3.J301403 as tb3_J301403"
        strSQL = strSQL & ",tb3.J301404 as tb3_J301404"
        strSQL = strSQL & ",tb3.J301405 as tb3_J301405"
        strSQL = strSQL & ",tb3.J301406 as tb3_J301406"
        strSQL = strSQL & ",tb3.J301407 as tb3_J301407"
        strSQL = strSQL & ",tb3.J301408 as tb3_J301408"
        strSQL = strSQL & ",tb3.J301409 as tb3_J301409"
        strSQL = strSQL & ",tb3.J301410 as tb3_J301410"
        strSQL = strSQL & ",tb3.J301411 as tb3_J301411"
        strSQL = strSQL & ",tb3.J301412 as tb3_J301412"
        strSQL = strSQL & ",tb3.J301413 as tb3_J301413"
        strSQL = strSQL & ",tb3.J301414 as tb3_J301414"
        strSQL = strSQL & ",tb3.J301415 as tb3_J301415"

        strSQL = strSQL & ",tb3.J301501 as tb3_J301501"
        strSQL = strSQL & ",tb3.J301502 as tb3_J301502"
        strSQL = strSQL & ",tb3.J301503 as tb3_J301503"
        strSQL = strSQL & ",tb3.J301504 as tb3_J301504"
        strSQL = strSQL & ",tb3.J301505 as tb3_J301505"
        strSQL = strSQL & ",tb3.J301506 as tb3_J301506"
        strSQL = strSQL & ",tb3.J301507 as tb3_J301507"
        strSQL = strSQL & ",tb3.J301508 as tb3_J301508"
        strSQL = strSQL & ",tb3.J301509 as tb3_J301509"
        strSQL = strSQL & ",tb3.J301510 as tb3_J301510"
        strSQL = strSQL & ",tb3.J301511 as tb3_J301511"
        strSQL = strSQL & ",tb3.J301512 as tb3_J301512"
        strSQL = strSQL & ",tb3.J301513 as tb3_J301513"
        strSQL = strSQL & ",tb3.J301514 as tb3_J301514"
        strSQL = strSQL & ",tb3.J301515 as tb3_J301515"

        ' Block 7 follows block 5 directly here, and the same happens in tb4.
        strSQL = strSQL & ",tb3.J301701 as tb3_J301701"
        strSQL = strSQL & ",tb3.J301702 as tb3_J301702"
        strSQL = strSQL & ",tb3.J301703 as tb3_J301703"
        strSQL = strSQL & ",tb3.J301704 as tb3_J301704"
        strSQL = strSQL & ",tb3.J301705 as tb3_J301705"
        strSQL = strSQL & ",tb3.J301706 as tb3_J301706"
        strSQL = strSQL & ",tb3.J301707 as tb3_J301707"
        strSQL = strSQL & ",tb3.J301708 as tb3_J301708"
        strSQL = strSQL & ",tb3.J301709 as tb3_J301709"
        strSQL = strSQL & ",tb3.J301710 as tb3_J301710"
        strSQL = strSQL & ",tb3.J301711 as tb3_J301711"
        strSQL = strSQL & ",tb3.J301712 as tb3_J301712"
        strSQL = strSQL & ",tb3.J301713 as tb3_J301713"
        strSQL = strSQL & ",tb3.J301714 as tb3_J301714"
        strSQL = strSQL & ",tb3.J301715 as tb3_J301715"

        strSQL = strSQL & ",tb3.J301801 as tb3_J301801"
        strSQL = strSQL & ",tb3.J301802 as tb3_J301802"
        strSQL = strSQL & ",tb3.J301803 as tb3_J301803"
        strSQL = strSQL & ",tb3.J301804 as tb3_J301804"
        strSQL = strSQL & ",tb3.J301805 as tb3_J301805"
        strSQL = strSQL & ",tb3.J301806 as tb3_J301806"
        strSQL = strSQL & ",tb3.J301807 as tb3_J301807"
        strSQL = strSQL & ",tb3.J301808 as tb3_J301808"
        strSQL = strSQL & ",tb3.J301809 as tb3_J301809"
        strSQL = strSQL & ",tb3.J301810 as tb3_J301810"
        strSQL = strSQL & ",tb3.J301811 as tb3_J301811"
        strSQL = strSQL & ",tb3.J301812 as tb3_J301812"
        strSQL = strSQL & ",tb3.J301813 as tb3_J301813"
        strSQL = strSQL & ",tb3.J301814 as tb3_J301814"
        strSQL = strSQL & ",tb3.J301815 as tb3_J301815"

        strSQL = strSQL & ",tb3.J301001 as tb3_J301001"
        strSQL = strSQL & ",tb3.J301002 as tb3_J301002"
        strSQL = strSQL & ",tb3.J301003 as tb3_J301003"
        strSQL = strSQL & ",tb3.J301004 as tb3_J301004"
        strSQL = strSQL & ",tb3.J301005 as tb3_J301005"
        strSQL = strSQL & ",tb3.J301006 as tb3_J301006"
        strSQL = strSQL & ",tb3.J301007 as tb3_J301007"
        strSQL = strSQL & ",tb3.J301008 as tb3_J301008"
        strSQL = strSQL & ",tb3.J301009 as tb3_J301009"
        strSQL = strSQL & ",tb3.J301010 as tb3_J301010"
        strSQL = strSQL & ",tb3.J301011 as tb3_J301011"
        strSQL = strSQL & ",tb3.J301012 as tb3_J301012"
        strSQL = strSQL & ",tb3.J301013 as tb3_J301013"
        strSQL = strSQL & ",tb3.J301014 as tb3_J301014"
        strSQL = strSQL & ",tb3.J301015 as tb3_J301015"

        strSQL = strSQL & ",tb3.J301901 as tb3_J301901"
        strSQL = strSQL & ",tb3.J301902 as tb3_J301902"
        strSQL = strSQL & ",tb3.J301903 as tb3_J301903"
        strSQL = strSQL & ",tb3.J301904 as tb3_J301904"
        strSQL = strSQL & ",tb3.J301905 as tb3_J301905"
        strSQL = strSQL & ",tb3.J301906 as tb3_J301906"
        strSQL = strSQL & ",tb3.J301907 as tb3_J301907"
        strSQL = strSQL & ",tb3.J301908 as tb3_J301908"
        strSQL = strSQL & ",tb3.J301909 as tb3_J301909"
        strSQL = strSQL & ",tb3.J301910 as tb3_J301910"
        strSQL = strSQL & ",tb3.J301911 as tb3_J301911"
        strSQL = strSQL & ",tb3.J301912 as tb3_J301912"
        strSQL = strSQL & ",tb3.J301913 as tb3_J301913"
        strSQL = strSQL & ",tb3.J301914 as tb3_J301914"
        strSQL = strSQL & ",tb3.J301915 as tb3_J301915"

        ' tb4 uses the same nine-block layout as tb3, adding 135 columns. Together the four tables
        ' contribute 570 aliased columns besides the three keys.
        strSQL = strSQL & ",tb4.J401101 as tb4_J401101"
        strSQL = strSQL & ",tb4.J401102 as tb4_J401102"
        strSQL = strSQL & ",tb4.J401103 as tb4_J401103"
        strSQL = strSQL & ",tb4.J401104 as tb4_J401104"
        strSQL = strSQL & ",tb4.J401105 as tb4_J401105"
        strSQL = strSQL & ",tb4.J401106 as tb4_J401106"
        strSQL = strSQL & ",tb4.J401107 as tb4_J401107"
        strSQL = strSQL & ",tb4.J401108 as tb4_J401108"
        strSQL = strSQL & ",tb4.J401109 as tb4_J401109"
        strSQL = strSQL & ",tb4.J401110 as tb4_J401110"
        strSQL = strSQL & ",tb4.J401111 as tb4_J401111"
        strSQL = strSQL & ",tb4.J401112 as tb4_J401112"
        strSQL = strSQL & ",tb4.J401113 as tb4_J401113"
        strSQL = strSQL & ",tb4.J401114 as tb4_J401114"
        strSQL = strSQL & ",tb4.J401115 as tb4_J401115"

        strSQL = strSQL & ",tb4.J401201 as tb4_J401201"
        strSQL = strSQL & ",tb4.J401202 as tb4_J401202"
        strSQL = strSQL & ",tb4.J401203 as tb4_J401203"
        strSQL = strSQL & ",tb4.J401204 as tb4_J401204"
        strSQL = strSQL & ",tb4.J401205 as tb4_J401205"
        strSQL = strSQL & ",tb4.J401206 as tb4_J401206"
        strSQL = strSQL & ",tb4.J401207 as tb4_J401207"
        strSQL = strSQL & ",tb4.J401208 as tb4_J401208"
        strSQL = strSQL & ",tb4.J401209 as tb4_J401209"
        strSQL = strSQL & ",tb4.J401210 as tb4_J401210"
        strSQL = strSQL & ",tb4.J401211 as tb4_J401211"
        strSQL = strSQL & ",tb4.J401212 as tb4_J401212"
        strSQL = strSQL & ",tb4.J401213 as tb4_J401213"
        strSQL = strSQL & ",tb4.J401214 as tb4_J401214"
        strSQL = strSQL & ",tb4.J401215 as tb4_J401215"

        strSQL = strSQL & ",tb4.J401301 as tb4_J401301"
        strSQL = strSQL & ",tb4.J401302 as tb4_J401302"
        strSQL = strSQL & ",tb4.J401303 as tb4_J401303"
        strSQL = strSQL & ",tb4.J401304 as tb4_J401304"
        strSQL = strSQL & ",tb4.J401305 as tb4_J401305"
        strSQL = strSQL & ",tb4.J401306 as tb4_J401306"
        strSQL = strSQL & ",tb4.J401307 as tb4_J401307"
        strSQL = strSQL & ",tb4.J401308 as tb4_J401308"
        strSQL = strSQL & ",tb4.J401309 as tb4_J401309"
        strSQL = strSQL & ",tb4.J401310 as tb4_J401310"
        strSQL = strSQL & ",tb4.J401311 as tb4_J401311"
        strSQL = strSQL & ",tb4.J401312 as tb4_J401312"
        strSQL = strSQL & ",tb4.J401313 as tb4_J401313"
        strSQL = strSQL & ",tb4.J401314 as tb4_J401314"
        strSQL = strSQL & ",tb4.J401315 as tb4_J401315"

        strSQL = strSQL & ",tb4.J401401 as tb4_J401401"
        strSQL = strSQL & ",tb4.J401402 as tb4_J401402"
        strSQL = strSQL & ",tb4.J401403 as tb4_J401403"
        strSQL = strSQL & ",tb4.J401404 as tb4_J401404"
        strSQL = strSQL & ",tb4.J401405 as tb4_J401405"
        strSQL = strSQL & ",tb4.J401406 as tb4_J401406"
        strSQL = strSQL & ",tb4.J401407 as tb4_J401407"
        strSQL = strSQL & ",tb4.J401408 as tb4_J401408"
        strSQL = strSQL & ",tb4.J401409 as tb4_J401409"
        strSQL = strSQL & ",tb4.J401410 as tb4_J401410"
        strSQL = strSQL & ",tb4.J401411 as tb4_J401411"
        strSQL = strSQL & ",tb4.J401412 as tb4_J401412"
        strSQL = strSQL & ",tb4.J401413 as tb4_J401413"
        strSQL = strSQL & ",tb4.J401414 as tb4_J401414"
        strSQL = strSQL & ",tb4.J401415 as tb4_J401415"

        strSQL = strSQL & ",tb4.J401501 as tb4_J401501"
        strSQL = strSQL & ",tb4.J401502 as tb4_J401502"
        strSQL = strSQL & ",tb4.J401503 as tb4_J401503"
        strSQL = strSQL & ",tb4.J401504 as tb4_J401504"
        strSQL = strSQL & ",tb4.J401505 as tb4_J401505"
        strSQL = strSQL & ",tb4.J401506 as tb4_J401506"
        strSQL = strSQL & ",tb4.J401507 as tb4_J401507"
        strSQL = strSQL & ",tb4.J401508 as tb4_J401508"
        strSQL = strSQL & ",tb4.J401509 as tb4_J401509"
        strSQL = strSQL & ",tb4.J401510 as tb4_J401510"
        strSQL = strSQL & ",tb4.J401511 as tb4_J401511"
        strSQL = strSQL & ",tb4.J401512 as tb4_J401512"
        strSQL = strSQL & ",tb4.J401513 as tb4_J401513"
        strSQL = strSQL & ",tb4.J401514 as tb4_J401514"
        strSQL = strSQL & ",tb4.J401515 as tb4_J401515"

        strSQL = strSQL & ",tb4.J401701 as tb4_J401701"
        strSQL = strSQL & ",tb4.J401702 as tb4_J401702"
        strSQL = strSQL & ",tb4.J401703 as tb4_J401703"
        strSQL = strSQL & ",tb4.J401704 as tb4_J401704"
        strSQL = strSQL & ",tb4.J401705 as tb4_J401705"
        strSQL = strSQL & ",tb4.J401706 as tb4_J401706"
        strSQL = strSQL & ",tb4.J401707 as tb4_J401707"
        strSQL = strSQL & ",tb4.J401708 as tb4_J401708"
        strSQL = strSQL & ",tb4.J401709 as tb4_J401709"
        strSQL = strSQL & ",tb4.J401710 as tb4_J401710"
        strSQL = strSQL & ",tb4.J401711 as tb4_J401711"
        strSQL = strSQL & ",tb4.J401712 as tb4_J401712"
        strSQL = strSQL & ",tb4.J401713 as tb4_J401713"
        strSQL = strSQL & ",tb4.J401714 as tb4_J401714"
        strSQL = strSQL & ",tb4.J401715 as tb4_J401715"

        strSQL = strSQL & ",tb4.J401801 as tb4_J401801"
        strSQL = strSQL & ",tb4.J401802 as tb4_J401802"
        strSQL = strSQL & ",tb4.J401803 as tb4_J401803"
        strSQL = strSQL & ",tb4.J401804 as tb4_J401804"
        strSQL = strSQL & ",tb4.J401805 as tb4_J401805"
        strSQL = strSQL & ",tb4.J401806 as tb4_J401806"
        strSQL = strSQL & ",tb4.J401807 as tb4_J401807"
        strSQL = strSQL & ",tb4.J401808 as tb4_J401808"
        strSQL = strSQL & ",tb4.J401809 as tb4_J401809"
        strSQL = strSQL & ",tb4.J401810 as tb4_J401810"
        strSQL = strSQL & ",tb4.J401811 as tb4_J401811"
        strSQL = strSQL & ",tb4.J401812 as tb4_J401812"
        strSQL = strSQL & ",tb4.J401813 as tb4_J401813"
        strSQL = strSQL & ",tb4.J401814 as tb4_J401814"
        strSQL = strSQL & ",tb4.J401815 as tb4_J401815"

        strSQL = strSQL & ",tb4.J401001 as tb4_J401001"
        strSQL = strSQL & ",tb4.J401002 as tb4_J401002"
        strSQL = strSQL & ",tb4.J401003 as tb4_J401003"
        strSQL = strSQL & ",tb4.J401004 as tb4_J401004"
        strSQL = strSQL & ",tb4.J401005 as tb4_J401005"
        strSQL = strSQL & ",tb4.J401006 as tb4_J401006"
        strSQL = strSQL & ",tb4.J401007 as tb4_J401007"
        strSQL = strSQL & ",tb4.J401008 as tb4_J401008"
        strSQL = strSQL & ",tb4.J401009 as tb4_J401009"
        strSQL = strSQL & ",tb4.J401010 as tb4_J401010"
        strSQL = strSQL & ",tb4.J401011 as tb4_J401011"
        strSQL = strSQL & ",tb4.J401012 as tb4_J401012"
        strSQL = strSQL & ",tb4.J401013 as tb4_J401013"
        strSQL = strSQL & ",tb4.J401014 as tb4_J401014"
        strSQL = strSQL & ",tb4.J401015 as tb4_J401015"

        strSQL = strSQL & ",tb4.J401901 as tb4_J401901"
        strSQL = strSQL & ",tb4.J401902 as tb4_J401902"
        strSQL = strSQL & ",tb4.J401903 as tb4_J401903"
        strSQL = strSQL & ",tb4.J401904 as tb4_J401904"
        strSQL = strSQL & ",tb4.J401905 as tb4_J401905"
        strSQL = strSQL & ",tb4.J401906 as tb4_J401906"
        strSQL = strSQL & ",tb4.J401907 as tb4_J401907"
        strSQL = strSQL & ",tb4.J401908 as tb4_J401908"
        strSQL = strSQL & ",tb4.J401909 as tb4_J401909"
        strSQL = strSQL & ",tb4.J401910 as tb4_J401910"
        strSQL = strSQL & ",tb4.J401911 as tb4_J401911"
        strSQL = strSQL & ",tb4.J401912 as tb4_J401912"
        strSQL = strSQL & ",tb4.J401913 as tb4_J401913"
        strSQL = strSQL & ",tb4.J401914 as tb4_J401914"
        strSQL = strSQL & ",tb4.J401915 as tb4_J401915"

        ' Each value from here to J0151 comes from its own scalar subquery on JISY08F12A, keyed by
        ' the current tb1 row's NENDO, TCD and HCD. A missing row yields NULL for that column, and
        ' more than one matching row makes the database reject the whole query.
        strSQL = strSQL & ",(select J1501 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J1501"
        strSQL = strSQL & ",(select J1502 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J1502"
        strSQL = strSQL & ",(select J1503 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J1503"
        strSQL = strSQL & ",(select J1504 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J1504"
        strSQL = strSQL & ",(select J1505 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J1505"
        strSQL = strSQL & ",(select J1506 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J1506"
        ' J1507 is not selected: the J15 run jumps from 1506 to 1508, and the J25 run does the
        ' same.
        strSQL = strSQL & ",(select J1508 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J1508"
        strSQL = strSQL & ",(select J1509 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J1509"
        strSQL = strSQL & ",(select J2501 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J2501"
        strSQL = strSQL & ",(select J2502 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J2502"
        strSQL = strSQL & ",(select J2503 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J2503"
        strSQL = strSQL & ",(select J2504 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J2504"
        strSQL = strSQL & ",(select J2505 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J2505"
        strSQL = strSQL & ",(select J2506 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J2506"
        strSQL = strSQL & ",(select J2508 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J2508"
        strSQL = strSQL & ",(select J2509 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J2509"
        ' For J35 and J45 the run is 01 to 05, then 08 and 09, giving seven columns each against
        ' eight for J15 and J25.
        strSQL = strSQL & ",(select J3501 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J3501"
        strSQL = strSQL & ",(select J3502 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J3502"
        strSQL = strSQL & ",(select J3503 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J3503"
        strSQL = strSQL & ",(select J3504 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J3504"
        strSQL = strSQL & ",(select J3505 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J3505"
        strSQL = strSQL & ",(select J3508 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J3508"
        strSQL = strSQL & ",(select J3509 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J3509"
        strSQL = strSQL & ",(select J4501 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J4501"
        strSQL = strSQL & ",(select J4502 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J4502"
        strSQL = strSQL & ",(select J4503 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J4503"
        strSQL = strSQL & ",(select J4504 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J4504"
        strSQL = strSQL & ",(select J4505 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J4505"
        strSQL = strSQL & ",(select J4508 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J4508"
        strSQL = strSQL & ",(select J4509 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J4509"
        ' J0151 closes the 31 subquery columns. Unlike the table columns, these keep their plain
        ' names with no alias prefix.
        strSQL = strSQL & ",(select J0151 from JISY08F12A where " &
          " NENDO=tb1.NENDO " &
          " and  TCD=tb1.TCD " &
          " and  HCD=tb1.HCD) as J0151"

        ' hm1 and tm1 come from left joins, so a missing match leaves hm1_TNM, hm1_HNM and tm1_TNM
        ' NULL instead of dropping the HCD from the report.
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive: oldhcd 5 with hcd 120 gives 005. oldhcd 0, or NULL
        ' (where the comparison is not true), falls back to hcd, so hcd 7 gives 007. FM drops the
        ' sign space to_char would add, and 000 pads to three digits.
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' These three come from jm1, the 状況F row with DIV 'J', and all are NULL when no such row
        ' exists.
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is formatted by the database as HH24:MI:SS, so the report receives text such as
        ' 14:05:09 rather than a time value.
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Three lookups of the same GENGO table, one per date: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and
        ' gm3 for stuki. Each gives the GENGO and SDATE of the row whose SDATE to EDATE range
        ' contains that date.
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"

        ' Goes back three months when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or between 1 and 299, and two months
        ' for any other value. With gﾈﾝｹﾞﾂ in month 6, 150 gives month 3 and 300 gives month 4.
        ' DateAdd clamps the day to the target month's end, so day 31 of month 5 minus three
        ' months lands on day 28 or 29 of month 2.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is embedded as a quoted literal through VB's default Date-to-String conversion.
        ' Its text therefore follows the server's culture settings, unlike the yyyyMMdd form used
        ' for gm3.
        strSQL = strSQL & ",'" & stuki & "' as stuki"

        ' tb1 is the driving table; every other source is joined to it on NENDO, TCD and HCD, or
        ' on a subset of these.
        strSQL = strSQL & " from JISYFINP1 as tb1"
        ' Inner joins: an HCD missing from any of JISYFINP2 to JISYFINP4 for the same NENDO and
        ' TCD is dropped from the report entirely.
        strSQL = strSQL & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL = strSQL & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSQL = strSQL & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' Matched on TCD and HCD only, not NENDO, so one hm1 row serves every NENDO.
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' Matched on TCD alone, and supplies tm1_TNM.
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The derived table groups 状況F on every column it returns, which collapses exact
        ' duplicates. Rows that differ in 印刷F, ﾁｪｯｸ日付 or ﾁｪｯｸ時間 stay separate, and each yields its
        ' own result row for the same HCD. The DIV filter sits in the ON clause, so an HCD with no
        ' DIV J row is kept with NULL jm1 columns.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' No tb1 column appears in these conditions, so the one matching GENGO row is attached to
        ' every result row. If no range contains the date, the gm1 columns are NULL; if two ranges
        ' overlap it, every row is doubled.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" & " AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same pattern as gm1, keyed on gﾈﾝｹﾞﾂ formatted as yyyyMMdd.
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" & " AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Uses the shifted stuki date, so gm3 differs from gm2 when the shift crosses the SDATE of
        ' a GENGO row.
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "'" & " AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' NENDO is compared with a quoted literal made by VB's default Date-to-String conversion
        ' of gﾈﾝﾄﾞ, not with a fixed format string.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " "
        ' TCD is appended unquoted as a plain integer, for example 7 rather than 07. There is no
        ' HCD condition, so every HCD of this TCD is listed.
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Rows are sorted by tb1.hcd, not by the displayed hm1_hcd, so an HCD shown through its
        ' oldhcd still sorts by its current hcd.
        strSQL = strSQL & " order by tb1.hcd"
        ' The statement ends with a semicolon and is passed to ExecuteSql3 exactly as built.
        strSQL = strSQL & ";"

        Return strSQL

    End Function

    ''' <summary>
    ''' Reports an error by writing an inline script that calls alert with two lines: pMsg1, then
    ''' pMsg2.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim buf As String

        buf = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and control characters, so an
        ' exception message containing an apostrophe cannot close the single-quoted literal early.
        ' The two-character \n between the parts is read by JavaScript as a newline.
        buf = buf & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        buf = buf & "<" & "/script>"
        ' Response.Write puts the script at the current point of the output, which comes before
        ' the page markup when called from Page_Load.
        Response.Write(buf)

    End Sub

End Class
