' Serves a PDF report for one year and one prefecture. On page load it reads the login parameters
' from the session, builds one SQL query, runs it over ODBC, binds the first result table to a
' local RDLC report and streams the rendered PDF as the whole response. Page_Load runs the flow
' and calls Sql_Select_Set, which takes no arguments and reads the page fields that Page_Load has
' just filled from the session, so those fields must be set before the query is built. Failures
' other than the abort that ends the response reach the browser as a script alert through JMsgBox.
' Once a connection is attempted, the Finally block always disconnects it.
Imports System.Web
Imports TALBETRA.ClsCommon


''' <summary>
''' A new page instance is created for each request, so these fields are per-request copies of the
''' session parameters and carry nothing from one request to the next.
''' </summary>
Public Class J07046F印
    Inherits System.Web.UI.Page

    Dim guserid As String
    ''' <summary>
    ''' The prefecture number is the TCD filter of the query and also goes into gchkkey as two
    ''' digits.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' The insurer number does not limit which rows are read. In the query it only picks whether
    ''' stuki lies three or two months before gﾈﾝｹﾞﾂ.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Kept as a full Date: the query uses it for the gm2 era lookup and as the base of the stuki
    ''' month shift.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Kept as a full Date: it feeds the gm1 era lookup, the NENDO filter and the year part of
    ''' gchkkey.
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
    Dim gchkkey As String
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon()


    ''' <summary>
    ''' Starts as an empty structure and is replaced by the session copy in Page_Load before any of
    ''' its fields are read.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' A missing session entry means there is no login context. Response.Redirect with only a
        ' URL ends the response, so nothing below runs for a timed-out session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' This cast runs outside the Try. If the session holds another type under "Param", the
            ' exception does not reach JMsgBox.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If


        ' Each parameter is copied into a page field because Sql_Select_Set takes no arguments and
        ' builds its filters from these fields.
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
        ' month of gﾈﾝｹﾞﾂ, then the prefecture padded to two digits, the insurer to three and the
        ' division to two. For prefecture 13, insurer 5 and division 1 the tail is "13" & "005" &
        ' "01" = "1300501", which gives a 17-character key. The padding never cuts a wider number,
        ' so insurer 1234 adds four digits and lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' Resolves the application root folder on disk. The report definition is loaded from
        ' directly inside that folder.
        Dim sPhysicalPath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim sql As String
        ' Created before the Try so that the Finally block can call Disconnect on it, even when
        ' Connect itself throws.
        Dim iDb As New OdbcDbIf
        ' This empty dataset is only a placeholder. It is replaced by the query result once
        ' ExecuteSql3 returns.
        Dim ds As New System.Data.DataSet("DataSet1")
        Dim rds As Microsoft.Reporting.WebForms.ReportDataSource = New Microsoft.Reporting.WebForms.ReportDataSource()
        ' The SQL text is built before connecting and outside the Try. An exception while building
        ' it is therefore not turned into an alert.
        sql = Sql_Select_Set()
        Try
            '接続
            iDb.Connect("kokuho", "kokuho", "kokuho", -1)

            ' The query yields one result set. Its first table is bound to the report as the
            ' report's only data, one row per insurer key, ordered by hcd.
            ds = iDb.ExecuteSql3(sql, -1)


            ' Reset clears any definition and data sources left on the viewer, so the path and the
            ' single data source set next are the only ones used.
            Me.ReportViewer1.Reset()
            ' The path is the physical root folder plus the file name; the report is rendered
            ' locally, without a report server.
            ReportViewer1.LocalReport.ReportPath = sPhysicalPath & "J07046F印.rdlc"

            ' The name must equal the dataset name declared inside the RDLC definition. The report
            ' finds its data by this name, and a mismatch makes rendering fail.
            rds.Name = "DataSet1"
            ' Binds only the first table; any further result sets in ds are ignored.
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' Render with "PDF" returns the finished document as one byte array. The remaining
            ' arguments are passed as Nothing, so no device settings are supplied and the MIME
            ' type, encoding, extension, streams and warnings are not collected.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Tells the browser that the body is a PDF document rather than HTML.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException. The handler below
            ' catches it, and the Finally block still disconnects.
            Response.End()


            ds.Dispose()
            rds = Nothing

        Catch ex As Threading.ThreadAbortException
            ' Catches the abort raised when the response is ended, so a normal finish is not
            ' reported to the user as an error.
            Exit Sub
        Catch ex As Exception
            ' Any other failure, such as connecting, running the query or rendering, is shown as a
            ' browser alert with the method name and the exception text.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            '切断
            iDb.Disconnect()
        End Try
    End Sub


    ''' <summary>
    ''' Builds one SELECT statement. It joins the four JISYFINP tables on NENDO, TCD and HCD, adds
    ''' values from JISY08F42B through correlated subqueries, and adds columns from the insurer,
    ''' prefecture, status and era masters plus a computed stuki value. All filter values are
    ''' written into the text directly from the page fields.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim wSql As String = ""

        wSql = "select "
        ' Every column is aliased with its table's prefix so the names stay distinct in the single
        ' flat result table the report reads. The key columns TCD, HCD and NENDO come only from
        ' tb1.
        wSql = wSql & " tb1.TCD as tb1_TCD"
        wSql = wSql & ",tb1.HCD as tb1_HCD"
        wSql = wSql & ",tb1.NENDO as tb1_NENDO"
        ' Item columns follow the pattern J1, then a group digit, then an item number 01 to 09.
        ' tb1 carries groups 1 to 9 and 0, which makes 90 item columns.
        wSql = wSql & ",tb1.J101101 as tb1_J101101"
        wSql = wSql & ",tb1.J101102 as tb1_J101102"
        wSql = wSql & ",tb1.J101103 as tb1_J101103"
        wSql = wSql & ",tb1.J101104 as tb1_J101104"
        wSql = wSql & ",tb1.J101105 as tb1_J101105"
        wSql = wSql & ",tb1.J101106 as tb1_J101106"
        wSql = wSql & ",tb1.J101107 as tb1_J101107"
        wSql = wSql & ",tb1.J101108 as tb1_J101108"
        wSql = wSql & ",tb1.J101109 as tb1_J101109"
        wSql = wSql & ",tb1.J101201 as tb1_J101201"
        wSql = wSql & ",tb1.J101202 as tb1_J101202"
        wSql = wSql & ",tb1.J101203 as tb1_J101203"
        wSql = wSql & ",tb1.J101204 as tb1_J101204"
        wSql = wSql & ",tb1.J101205 as tb1_J101205"
        wSql = wSql & ",tb1.J101206 as tb1_J101206"
        wSql = wSql & ",tb1.J101207 as tb1_J101207"
        wSql = wSql & ",tb1.J101208 as tb1_J101208"
        wSql = wSql & ",tb1.J101209 as tb1_J101209"
        wSql = wSql & ",tb1.J101301 as tb1_J101301"
        wSql = wSql & ",tb1.J101302 as tb1_J101302"
        wSql = wSql & ",tb1.J101303 as tb1_J101303"
        wSql = wSql & ",tb1.J101304 as tb1_J101304"
        wSql = wSql & ",tb1.J101305 as tb1_J101305"
        wSql = wSql & ",tb1.J101306 as tb1_J101306"
        wSql = wSql & ",tb1.J101307 as tb1_J101307"
        wSql = wSql & ",tb1.J101308 as tb1_J101308"
        wSql = wSql & ",tb1.J101309 as tb1_J101309"
        wSql = wSql & ",tb1.J101401 as tb1_J101401"
        wSql = wSql & ",tb1.J101402 as tb1_J101402"
        wSql = wSql & ",tb1.J101403 as tb1_J101403"
        wSql = wSql & ",tb1.J101404 as tb1_J101404"
        wSql = wSql & ",tb1.J101405 as tb1_J101405"
        wSql = wSql & ",tb1.J101406 as tb1_J101406"
        wSql = wSql & ",tb1.J101407 as tb1_J101407"
        wSql = wSql & ",tb1.J101408 as tb1_J101408"
        wSql = wSql & ",tb1.J101409 as tb1_J101409"
        wSql = wSql & ",tb1.J101501 as tb1_J101501"
        wSql = wSql & ",tb1.J101502 as tb1_J101502"
        wSql = wSql & ",tb1.J101503 as tb1_J101503"
        wSql = wSql & ",tb1.J101504 as tb1_J101504"
        wSql = wSql & ",tb1.J101505 as tb1_J101505"
        wSql = wSql & ",tb1.J101506 as tb1_J101506"
        wSql = wSql & ",tb1.J101507 as tb1_J101507"
        wSql = wSql & ",tb1.J101508 as tb1_J101508"
        wSql = wSql & ",tb1.J101509 as tb1_J101509"
        wSql = wSql & ",tb1.J101601 as tb1_J101601"
        wSql = wSql & ",tb1.J101602 as tb1_J101602"
        wSql = wSql & ",tb1.J101603 as tb1_J101603"
        wSql = wSql & ",tb1.J101604 as tb1_J101604"
        wSql = wSql & ",tb1.J101605 as tb1_J101605"
        wSql = wSql & ",tb1.J101606 as tb1_J101606"
        wSql = wSql & ",tb1.J101607 as tb1_J101607"
        wSql = wSql & ",tb1.J101608 as tb1_J101608"
        wSql = wSql & ",tb1.J101609 as tb1_J101609"
        wSql = wSql & ",tb1.J101701 as tb1_J101701"
        wSql = wSql & ",tb1.J101702 as tb1_J101702"
        wSql = wSql & ",tb1.J101703 as tb1_J101703"
        wSql = wSql & ",tb1.J101704 as tb1_J101704"
        wSql = wSql & ",tb1.J101705 as tb1_J101705"
        wSql = wSql & ",tb1.J101706 as tb1_J101706"
        wSql = wSql & ",tb1.J101707 as tb1_J101707"
        wSql = wSql & ",tb1.J101708 as tb1_J101708"
        wSql = wSql & ",tb1.J101709 as tb1_J101709"
        wSql = wSql & ",tb1.J101801 as tb1_J101801"
        wSql = wSql & ",tb1.J101802 as tb1_J101802"
        wSql = wSql & ",tb1.J101803 as tb1_J101803"
        wSql = wSql & ",tb1.J101804 as tb1_J101804"
        wSql = wSql & ",tb1.J101805 as tb1_J101805"
        wSql = wSql & ",tb1.J101806 as tb1_J101806"
        wSql = wSql & ",tb1.J101807 as tb1_J101807"
        wSql = wSql & ",tb1.J101808 as tb1_J101808"
        wSql = wSql & ",tb1.J101809 as tb1_J101809"
        wSql = wSql & ",tb1.J101001 as tb1_J101001"
        wSql = wSql & ",tb1.J101002 as tb1_J101002"
        wSql = wSql & ",tb1.J101003 as tb1_J101003"
        wSql = wSql & ",tb1.J101004 as tb1_J101004"
        wSql = wSql & ",tb1.J101005 as tb1_J101005"
        wSql = wSql & ",tb1.J101006 as tb1_J101006"
        wSql = wSql & ",tb1.J101007 as tb1_J101007"
        wSql = wSql & ",tb1.J101008 as tb1_J101008"
        wSql = wSql & ",tb1.J101009 as tb1_J101009"
        wSql = wSql & ",tb1.J101901 as tb1_J101901"
        wSql = wSql & ",tb1.J101902 as tb1_J101902"
        wSql = wSql & ",tb1.J101903 as tb1_J101903"
        wSql = wSql & ",tb1.J101904 as tb1_J101904"
        wSql = wSql & ",tb1.J101905 as tb1_J101905"
        wSql = wSql & ",tb1.J101906 as tb1_J101906"
        wSql = wSql & ",tb1.J101907 as tb1_J101907"
        wSql = wSql & ",tb1.J101908 as tb1_J101908"
        wSql = wSql & ",tb1.J101909 as tb1_J101909"

        ' tb2 has the same layout with the J2 prefix: groups 1 to 9 and 0, nine items each.
        wSql = wSql & ",tb2.J201101 as tb2_J201101"
        wSql = wSql & ",tb2.J201102 as tb2_J201102"
        wSql = wSql & ",tb2.J201103 as tb2_J201103"
        wSql = wSql & ",tb2.J201104 as tb2_J201104"
        wSql = wSql & ",tb2.J201105 as tb2_J201105"
        wSql = wSql & ",tb2.J201106 as tb2_J201106"
        wSql = wSql & ",tb2.J201107 as tb2_J201107"
        wSql = wSql & ",tb2.J201108 as tb2_J201108"
        wSql = wSql & ",tb2.J201109 as tb2_J201109"
        wSql = wSql & ",tb2.J201201 as tb2_J201201"
        wSql = wSql & ",tb2.J201202 as tb2_J201202"
        wSql = wSql & ",tb2.J201203 as tb2_J201203"
        wSql = wSql & ",tb2.J201204 as tb2_J201204"
        wSql = wSql & ",tb2.J201205 as tb2_J201205"
        wSql = wSql & ",tb2.J201206 as tb2_J201206"
        wSql = wSql & ",tb2.J201207 as tb2_J201207"
        wSql = wSql & ",tb2.J201208 as tb2_J201208"
        wSql = wSql & ",tb2.J201209 as tb2_J201209"
        wSql = wSql & ",tb2.J201301 as tb2_J201301"
        wSql = wSql & ",tb2.J201302 as tb2_J201302"
        wSql = wSql & ",tb2.J201303 as tb2_J201303"
        wSql = wSql & ",tb2.J201304 as tb2_J201304"
        wSql = wSql & ",tb2.J201305 as tb2_J201305"
        wSql = wSql & ",tb2.J201306 as tb2_J201306"
        wSql = wSql & ",tb2.J201307 as tb2_J201307"
        wSql = wSql & ",tb2.J201308 as tb2_J201308"
        wSql = wSql & ",tb2.J201309 as tb2_J201309"
        wSql = wSql & ",tb2.J201401 as tb2_J201401"
        wSql = wSql & ",tb2.J201402 as tb2_J201402"
        wSql = wSql & ",tb2.J201403 as tb2_J201403"
        wSql = wSql & ",tb2.J201404 as tb2_J201404"
        wSql = wSql & ",tb2.J201405 as tb2_J201405"
        wSql = wSql & ",tb2.J201406 as tb2_J201406"
        wSql = wSql & ",tb2.J201407 as tb2_J201407"
        wSql = wSql & ",tb2.J201408 as tb2_J201408"
        wSql = wSql & ",tb2.J201409 as tb2_J201409"
        wSql = wSql & ",tb2.J201501 as tb2_J201501"
        wSql = wSql & ",tb2.J201502 as tb2_J201502"
        wSql = wSql & ",tb2.J201503 as tb2_J201503"
        wSql = wSql & ",tb2.J201504 as tb2_J201504"
        wSql = wSql & ",tb2.J201505 as tb2_J201505"
        wSql = wSql & ",tb2.J201506 as tb2_J201506"
        wSql = wSql & ",tb2.J201507 as tb2_J201507"
        wSql = wSql & ",tb2.J201508 as tb2_J201508"
        wSql = wSql & ",tb2.J201509 as tb2_J201509"
        wSql = wSql & ",tb2.J201601 as tb2_J201601"
        wSql = wSql & ",tb2.J201602 as tb2_J201602"
        wSql = wSql & ",tb2.J201603 as tb2_J201603"
        wSql = wSql & ",tb2.J201604 as tb2_J201604"
        wSql = wSql & ",tb2.J201605 as tb2_J201605"
        wSql = wSql & ",tb2.J201606 as tb2_J201606"
        wSql = wSql & ",tb2.J201607 as tb2_J201607"
        wSql = wSql & ",tb2.J201608 as tb2_J201608"
        wSql = wSql & ",tb2.J201609 as tb2_J201609"
        wSql = wSql & ",tb2.J201701 as tb2_J201701"
        wSql = wSql & ",tb2.J201702 as tb2_J201702"
        wSql = wSql & ",tb2.J201703 as tb2_J201703"
        wSql = wSql & ",tb2.J201704 as tb2_J201704"
        wSql = wSql & ",tb2.J201705 as tb2_J201705"
        wSql = wSql & ",tb2.J201706 as tb2_J201706"
        wSql = wSql & ",tb2.J201707 as tb2_J201707"
        wSql = wSql & ",tb2.J201708 as tb2_J201708"
        wSql = wSql & ",tb2.J201709 as tb2_J201709"
        wSql = wSql & ",tb2.J201801 as tb2_J201801"
        wSql = wSql & ",tb2.J201802 as tb2_J201802"
        wSql = wSql & ",tb2.J201803 as tb2_J201803"
        wSql = wSql & ",tb2.J201804 as tb2_J201804"
        wSql = wSql & ",tb2.J201805 as tb2_J201805"
        wSql = wSql & ",tb2.J201806 as tb2_J201806"
        wSql = wSql & ",tb2.J201807 as tb2_J201807"
        wSql = wSql & ",tb2.J201808 as tb2_J201808"
        wSql = wSql & ",tb2.J201809 as tb2_J201809"
        wSql = wSql & ",tb2.J201001 as tb2_J201001"
        wSql = wSql & ",tb2.J201002 as tb2_J201002"
        wSql = wSql & ",tb2.J201003 as tb2_J201003"
        wSql = wSql & ",tb2.J201004 as tb2_J201004"
        wSql = wSql & ",tb2.J201005 as tb2_J201005"
        wSql = wSql & ",tb2.J201006 as tb2_J201006"
        wSql = wSql & ",tb2.J201007 as tb2_J201007"
        wSql = wSql & ",tb2.J201008 as tb2_J201008"
        wSql = wSql & ",tb2.J201009 as tb2_J201009"
        wSql = wSql & ",tb2.J201901 as tb2_J201901"
        wSql = wSql & ",tb2.J201902 as tb2_J201902"
        wSql = wSql & ",tb2.J201903 as tb2_J201903"
        wSql = wSql & ",tb2.J201904 as tb2_J201904"
        wSql = wSql & ",tb2.J201905 as tb2_J201905"
        wSql = wSql & ",tb2.J201906 as tb2_J201906"
        wSql = wSql & ",tb2.J201907 as tb2_J201907"
        wSql = wSql & ",tb2.J201908 as tb2_J201908"
        wSql = wSql & ",tb2.J201909 as tb2_J201909"

        ' tb3 has no group 6; it carries groups 1 to 5, 7, 8, 0 and 9, which makes 81 item
        ' columns.
        wSql = wSql & ",tb3.J301101 as tb3_J301101"
        wSql = wSql & ",tb3.J301102 as tb3_J301102"
        wSql = wSql & ",tb3.J301103 as tb3_J301103"
        wSql = wSql & ",tb3.J301104 as tb3_J301104"
        wSql = wSql & ",tb3.J301105 as tb3_J301105"
        wSql = wSql & ",tb3.J301106 as tb3_J301106"
        wSql = wSql & ",tb3.J301107 as tb3_J301107"
        wSql = wSql & ",tb3.J301108 as tb3_J301108"
        wSql = wSql & ",tb3.J301109 as tb3_J301109"
        wSql = wSql & ",tb3.J301201 as tb3_J301201"
        wSql = wSql & ",tb3.J301202 as tb3_J301202"
        wSql = wSql & ",tb3.J301203 as tb3_J301203"
        wSql = wSql & ",tb3.J301204 as tb3_J301204"
        wSql = wSql & ",tb3.J301205 as tb3_J301205"
        wSql = wSql & ",tb3.J301206 as tb3_J301206"
        wSql = wSql & ",tb3.J301207 as tb3_J301207"
        wSql = wSql & ",tb3.J301208 as tb3_J301208"
        wSql = wSql & ",tb3.J301209 as tb3_J301209"
        wSql = wSql & ",tb3.J301301 as tb3_J301301"
        wSql = wSql & ",tb3.J301302 as tb3_J301302"
        wSql = wSql & ",tb3.J301303 as tb3_J301303"
        wSql = wSql & ",tb3.J301304 as tb3_J301304"
        wSql = wSql & ",tb3.J301305 as tb3_J301305"
        wSql = wSql & ",tb3.J301306 as tb3_J301306"
        wSql = wSql & ",tb3.J301307 as tb3_J301307"
        wSql = wSql & ",tb3.J301308 as tb3_J301308"
        wSql = wSql & ",tb3.J301309 as tb3_J301309"
        wSql = wSql & ",tb3.J301401 as tb3_J301401"
        wSql = wSql & ",tb3.J301402 as tb3_J301402"
        wSql = wSql & ",tb3.J301403 as tb3_J301403"
        wSql = wSql & ",tb3.J301404 as tb3_J301404"
        wSql = wSql & ",tb3.J301405 as tb3_J301405"
        wSql = wSql & ",tb3.J301406 as tb3_J301406"
        wSql = wSql & ",tb3.J301407 as tb3_J301407"
        wSql = wSql & ",tb3.J301408 as tb3_J301408"
        wSql = wSql & ",tb3.J301409 as tb3_J301409"
        wSql = wSql & ",tb3.J301501 as tb3_J301501"
        wSql = wSql & ",tb3.J301502 as tb3_J301502"
        wSql = wSql & ",tb3.J301503 as tb3_J301503"
        wSql = wSql & ",tb3.J301504 as tb3_J301504"
        wSql = wSql & ",tb3.J301505 as tb3_J301505"
        wSql = wSql & ",tb3.J301506 as tb3_J301506"
        wSql = wSql & ",tb3.J301507 as tb3_J301507"
        wSql = wSql & ",tb3.J301508 as tb3_J301508"
        wSql = wSql & ",tb3.J301509 as tb3_J301509"
        wSql = wSql & ",tb3.J301701 as tb3_J301701"
        wSql = wSql & ",tb3.J301702 as tb3_J301702"
        wSql = wSql & ",tb3.J301703 as tb3_J301703"
        wSql = wSql & ",tb3.J301704 as tb3_J301704"
        wSql = wSql & ",tb3.J301705 as tb3_J301705"
        wSql = wSql & ",tb3.J301706 as tb3_J301706"
        wSql = wSql & ",tb3.J301707 as tb3_J301707"
        wSql = wSql & ",tb3.J301708 as tb3_J301708"
        wSql = wSql & ",tb3.J301709 as tb3_J301709"
        wSql = wSql & ",tb3.J301801 as tb3_J301801"
        wSql = wSql & ",tb3.J301802 as tb3_J301802"
        wSql = wSql & ",tb3.J301803 as tb3_J301803"
        wSql = wSql & ",tb3.J301804 as tb3_J301804"
        wSql = wSql & ",tb3.J301805 as tb3_J301805"
        wSql = wSql & ",tb3.J301806 as tb3_J301806"
        wSql = wSql & ",tb3.J301807 as tb3_J301807"
        wSql = wSql & ",tb3.J301808 as tb3_J301808"
        wSql = wSql & ",tb3.J301809 as tb3_J301809"
        wSql = wSql & ",tb3.J301001 as tb3_J301001"
        wSql = wSql & ",tb3.J301002 as tb3_J301002"
        wSql = wSql & ",tb3.J301003 as tb3_J301003"
        wSql = wSql & ",tb3.J301004 as tb3_J301004"
        wSql = wSql & ",tb3.J301005 as tb3_J301005"
        wSql = wSql & ",tb3.J301006 as tb3_J301006"
        wSql = wSql & ",tb3.J301007 as tb3_J301007"
        wSql = wSql & ",tb3.J301008 as tb3_J301008"
        wSql = wSql & ",tb3.J301009 as tb3_J301009"
        wSql = wSql & ",tb3.J301901 as tb3_J301901"
        wSql = wSql & ",tb3.J301902 as tb3_J301902"
        wSql = wSql & ",tb3.J301903 as tb3_J301903"
        wSql = wSql & ",tb3.J301904 as tb3_J301904"
        wSql = wSql & ",tb3.J301905 as tb3_J301905"
        wSql = wSql & ",tb3.J301906 as tb3_J301906"
        wSql = wSql & ",tb3.J301907 as tb3_J301907"
        wSql = wSql & ",tb3.J301908 as tb3_J301908"
        wSql = wSql & ",tb3.J301909 as tb3_J301909"


        ' tb4 has the same layout as tb3 with the J4 prefix, also without group 6.
        wSql = wSql & ",tb4.J401101 as tb4_J401101"
        wSql = wSql & ",tb4.J401102 as tb4_J401102"
        wSql = wSql & ",tb4.J401103 as tb4_J401103"
        wSql = wSql & ",tb4.J401104 as tb4_J401104"
        wSql = wSql & ",tb4.J401105 as tb4_J401105"
        wSql = wSql & ",tb4.J401106 as tb4_J401106"
        wSql = wSql & ",tb4.J401107 as tb4_J401107"
        wSql = wSql & ",tb4.J401108 as tb4_J401108"
        wSql = wSql & ",tb4.J401109 as tb4_J401109"
        wSql = wSql & ",tb4.J401201 as tb4_J401201"
        wSql = wSql & ",tb4.J401202 as tb4_J401202"
        wSql = wSql & ",tb4.J401203 as tb4_J401203"
        wSql = wSql & ",tb4.J401204 as tb4_J401204"
        wSql = wSql & ",tb4.J401205 as tb4_J401205"
        wSql = wSql & ",tb4.J401206 as tb4_J401206"
        wSql = wSql & ",tb4.J401207 as tb4_J401207"
        wSql = wSql & ",tb4.J401208 as tb4_J401208"
        wSql = wSql & ",tb4.J401209 as tb4_J401209"
        wSql = wSql & ",tb4.J401301 as tb4_J401301"
        wSql = wSql & ",tb4.J401302 as tb4_J401302"
        wSql = wSql & ",tb4.J401303 as tb4_J401303"
        wSql = wSql & ",tb4.J401304 as tb4_J401304"
        wSql = wSql & ",tb4.J401305 as tb4_J401305"
        wSql = wSql & ",tb4.J401306 as tb4_J401306"
        wSql = wSql & ",tb4.J401307 as tb4_J401307"
        wSql = wSql & ",tb4.J401308 as tb4_J401308"
        wSql = wSql & ",tb4.J401309 as tb4_J401309"
        wSql = wSql & ",tb4.J401401 as tb4_J401401"
        wSql = wSql & ",tb4.J401402 as tb4_J401402"
        wSql = wSql & ",tb4.J401403 as tb4_J401403"
        wSql = wSql & ",tb4.J401404 as tb4_J401404"
        wSql = wSql & ",tb4.J401405 as tb4_J401405"
        wSql = wSql & ",tb4.J401406 as tb4_J401406"
        wSql = wSql & ",tb4.J401407 as tb4_J401407"
        wSql = wSql & ",tb4.J401408 as tb4_J401408"
        wSql = wSql & ",tb4.J401409 as tb4_J401409"
        wSql = wSql & ",tb4.J401501 as tb4_J401501"
        wSql = wSql & ",tb4.J401502 as tb4_J401502"
        wSql = wSql & ",tb4.J401503 as tb4_J401503"
        wSql = wSql & ",tb4.J401504 as tb4_J401504"
        wSql = wSql & ",tb4.J401505 as tb4_J401505"
        wSql = wSql & ",tb4.J401506 as tb4_J401506"
        wSql = wSql & ",tb4.J401507 as tb4_J401507"
        wSql = wSql & ",tb4.J401508 as tb4_J401508"
        wSql = wSql & ",tb4.J401509 as tb4_J401509"
        wSql = wSql & ",tb4.J401701 as tb4_J401701"
        wSql = wSql & ",tb4.J401702 as tb4_J401702"
        wSql = wSql & ",tb4.J401703 as tb4_J401703"
        wSql = wSql & ",tb4.J401704 as tb4_J401704"
        wSql = wSql & ",tb4.J401705 as tb4_J401705"
        wSql = wSql & ",tb4.J401706 as tb4_J401706"
        wSql = wSql & ",tb4.J401707 as tb4_J401707"
        wSql = wSql & ",tb4.J401708 as tb4_J401708"
        wSql = wSql & ",tb4.J401709 as tb4_J401709"
        wSql = wSql & ",tb4.J401801 as tb4_J401801"
        wSql = wSql & ",tb4.J401802 as tb4_J401802"
        wSql = wSql & ",tb4.J401803 as tb4_J401803"
        wSql = wSql & ",tb4.J401804 as tb4_J401804"
        wSql = wSql & ",tb4.J401805 as tb4_J401805"
        wSql = wSql & ",tb4.J401806 as tb4_J401806"
        wSql = wSql & ",tb4.J401807 as tb4_J401807"
        wSql = wSql & ",tb4.J401808 as tb4_J401808"
        wSql = wSql & ",tb4.J401809 as tb4_J401809"
        wSql = wSql & ",tb4.J401001 as tb4_J401001"
        wSql = wSql & ",tb4.J401002 as tb4_J401002"
        wSql = wSql & ",tb4.J401003 as tb4_J401003"
        wSql = wSql & ",tb4.J401004 as tb4_J401004"
        wSql = wSql & ",tb4.J401005 as tb4_J401005"
        wSql = wSql & ",tb4.J401006 as tb4_J401006"
        wSql = wSql & ",tb4.J401007 as tb4_J401007"
        wSql = wSql & ",tb4.J401008 as tb4_J401008"
        wSql = wSql & ",tb4.J401009 as tb4_J401009"
        wSql = wSql & ",tb4.J401901 as tb4_J401901"
        wSql = wSql & ",tb4.J401902 as tb4_J401902"
        wSql = wSql & ",tb4.J401903 as tb4_J401903"
        wSql = wSql & ",tb4.J401904 as tb4_J401904"
        wSql = wSql & ",tb4.J401905 as tb4_J401905"
        wSql = wSql & ",tb4.J401906 as tb4_J401906"
        wSql = wSql & ",tb4.J401907 as tb4_J401907"
        wSql = wSql & ",tb4.J401908 as tb4_J401908"
        wSql = wSql & ",tb4.J401909 as tb4_J401909"


        ' Each JISY08F42B value is a separate scalar subquery tied to the current row's NENDO, TCD
        ' and HCD. No matching row yields NULL, and more than one matching row makes the whole
        ' query fail. So each key must occur at most once in that table.
        wSql = wSql & ",(select J1501 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J1501"
        wSql = wSql & ",(select J1502 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J1502"
        wSql = wSql & ",(select J1503 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J1503"
        wSql = wSql & ",(select J1504 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J1504"
        wSql = wSql & ",(select J1505 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J1505"
        wSql = wSql & ",(select J1506 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J1506"
        ' Group 1 jumps from J1506 to J1508; J1507 is not selected.
        wSql = wSql & ",(select J1508 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J1508"
        wSql = wSql & ",(select J1509 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J1509"
        ' The J35 set holds items 01 to 05 plus 08 and 09; items 06 and 07 are not selected.
        wSql = wSql & ",(select J3501 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J3501"
        wSql = wSql & ",(select J3502 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J3502"
        wSql = wSql & ",(select J3503 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J3503"
        wSql = wSql & ",(select J3504 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J3504"
        wSql = wSql & ",(select J3505 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J3505"
        wSql = wSql & ",(select J3508 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J3508"
        wSql = wSql & ",(select J3509 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J3509"

        ' J0151 is a single value with no 01-to-09 series around it.
        wSql = wSql & ",(select J0151 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J0151"
        ' The J25 set has the same shape as the J15 set: items 01 to 06, 08 and 09.
        wSql = wSql & ",(select J2501 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J2501"
        wSql = wSql & ",(select J2502 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J2502"
        wSql = wSql & ",(select J2503 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J2503"
        wSql = wSql & ",(select J2504 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J2504"
        wSql = wSql & ",(select J2505 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J2505"
        wSql = wSql & ",(select J2506 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J2506"
        wSql = wSql & ",(select J2508 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J2508"
        wSql = wSql & ",(select J2509 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J2509"
        ' The J45 set has the same shape as the J35 set: items 01 to 05, 08 and 09.
        wSql = wSql & ",(select J4501 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J4501"
        wSql = wSql & ",(select J4502 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J4502"
        wSql = wSql & ",(select J4503 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J4503"
        wSql = wSql & ",(select J4504 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J4504"
        wSql = wSql & ",(select J4505 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J4505"
        wSql = wSql & ",(select J4508 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J4508"
        wSql = wSql & ",(select J4509 from JISY08F42B where " _
                                 & " NENDO=tb1.NENDO" _
                                 & "  and  TCD=tb1.TCD" _
                                 & "  and  HCD=tb1.HCD" _
                                 & ") as J4509"

        ' 保険者
        wSql = wSql & ", hm1.TNM as hm1_TNM"
        ' The insurer and prefecture master columns come from left joins, so a key with no master
        ' row still appears, with these names NULL.
        wSql = wSql & ", hm1.HNM as hm1_HNM"

        ' 都道府県
        wSql = wSql & ", tm1.TNM as tm1_TNM"

        ' Shows the older insurer code when one is recorded. For example, oldhcd 7 gives "007",
        ' while oldhcd 0 or NULL falls to the current hcd, so 215 gives "215". The FM prefix drops
        ' the leading space that to_char otherwise reserves for a sign.
        wSql = wSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' 状況
        wSql = wSql & ", jm1.印刷F as jm1_印刷F"
        ' jm1 is 状況F grouped on every column it selects, which only removes exact duplicate rows.
        ' Only rows with DIV 'J' attach. Two differing such rows for the same key would each
        ' produce their own output row, and a key without one leaves these columns NULL.
        wSql = wSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is formatted inside the query as 24-hour text, so the report receives a string
        ' rather than a time value.
        wSql = wSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"


        '  元号マスタ 処理年
        wSql = wSql & ", gm1.GENGO as gm1_GENGO"
        ' gm1 describes the era of the year date gﾈﾝﾄﾞ. GENGO and SDATE are returned so the report
        ' can express that year in the era system.
        wSql = wSql & ", gm1.SDATE as gm1_SDATE"
        '  元号マスタ 月
        wSql = wSql & ", gm2.GENGO as gm2_GENGO"
        ' gm2 describes the era of the processing month gﾈﾝｹﾞﾂ.
        wSql = wSql & ", gm2.SDATE as gm2_SDATE"
        '  元号マスタ　作成月
        wSql = wSql & ", gm3.GENGO as gm3_GENGO"
        ' gm3 describes the era of the stuki month. Each GENGO join compares SDATE and EDATE with
        ' the date written as eight-digit yyyyMMdd text, which sorts in the same order as the
        ' dates themselves. A date that no era row covers leaves these columns NULL, and
        ' overlapping era rows would repeat the report row.
        wSql = wSql & ", gm3.SDATE as gm3_SDATE"
        ' Insurer numbers 1 to 299, 0 or 999 take the date three months before gﾈﾝｹﾞﾂ, and any
        ' other number takes two months. Insurer 150 therefore moves back three months and insurer
        ' 300 moves back two. When the day does not exist in the target month, DateAdd clamps it
        ' to that month's last day. The same dStuqnd drives both the stuki column and the gm3 era
        ' lookup.
        Dim dStuqnd As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is placed in the text through the default Date-to-String conversion. The stuki
        ' column is therefore a string whose format follows the server's current culture.
        wSql = wSql & ",'" & dStuqnd & "' as stuki"


        ' The inner joins keep only keys present in all four JISYFINP tables. A key missing from
        ' any one of them does not appear in the report at all.
        wSql = wSql & " from JISYFINP1 as tb1"
        wSql = wSql & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        wSql = wSql & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        wSql = wSql & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"


        '  保険者
        wSql = wSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        '  都道府県
        wSql = wSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        '  状況
        wSql = wSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        '  元号マスタ
        wSql = wSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") _
         & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"


        '  元号マスタ　処理月の月
        wSql = wSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") _
                & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        '  元号マスタ　
        wSql = wSql & " left join GENGO as gm3 on gm3.SDATE <= '" & dStuqnd.ToString("yyyyMMdd") _
                & "' AND gm3.EDATE >= '" & dStuqnd.ToString("yyyyMMdd") & "'"

        ' Only rows of the chosen year and prefecture are read. The prefecture goes in as unquoted
        ' integer text and the year as the default text form of gﾈﾝﾄﾞ. No insurer condition is
        ' added, so every insurer of the prefecture is listed.
        wSql = wSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Sorted by the current hcd, not by the displayed hm1_hcd, so a row showing an older code
        ' keeps the position of its current code.
        wSql = wSql & " order by tb1.hcd"
        ' The trailing semicolon becomes part of the text handed to ExecuteSql3.
        wSql = wSql & ";"

        ' Assigning to the function name sets the return value; the finished statement is returned
        ' unchanged.
        Sql_Select_Set = wSql
    End Function


    ' Java Script形式のメッセージ出力
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Builds an inline script block that shows both texts in one alert and writes it into the
        ' response.
        Dim wMsg As String

        ' Java Scriptメッセージ
        wMsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and control characters, so an
        ' exception message cannot close the single-quoted alert string early. The "\n" between
        ' the parts reaches the browser as a JavaScript line-break escape, which puts the caller
        ' name and the message on separate lines.
        wMsg = wMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        wMsg = wMsg & "</script>"

        ' Response.Write inserts the script at the current point of the output. Called from
        ' Page_Load, it lands ahead of the page's rendered markup.
        Response.Write(wMsg)
    End Sub

End Class
