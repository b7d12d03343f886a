' Produces a per-insurer PDF report for one fiscal year and one prefecture code, sent straight
' back as the HTTP response instead of a rendered page. Page_Load copies the parameters stored in
' the session into fields, then calls Sql_Select_Set, which reads those fields to build one large
' SELECT statement. The statement runs over ODBC, and its first result table is bound to the local
' report J0804F印.rdlc under the name DataSet1. The report is rendered to PDF and written to the
' response, which is then ended. Any other error is shown to the user as a JavaScript alert
' through JMsgBox, and the connection is closed in every case.
Imports Microsoft.Reporting.WebForms
Imports System.Threading

Public Class J0804F印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields mirror members of the session Param_Struct and are filled at the start of
    ''' Page_Load, so Sql_Select_Set only sees meaningful values when it is called after that copy.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    ''' <summary>
    ''' New String(8) {} creates nine slots, indexes 0 to 8, each starting as Nothing.
    ''' </summary>
    Private gupdchk() As String = New String(8) {}
    ''' <summary>
    ''' Shared helper object; Sql_Select_Set calls its GetWareki to turn dates into era-style text.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as an empty struct and is replaced by the session copy in Page_Load before any field
    ''' is read from it.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strText, RptPath As String
        Dim db As OdbcDbIf
        Dim ds As DataSet
        Dim objReportDataSource As Microsoft.Reporting.WebForms.ReportDataSource

        ' Without the session parameters there is no year, prefecture or insurer to report on.
        ' Response.Redirect with one argument ends the response, so nothing below runs on a
        ' timed-out session.
        If Session.Item("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session.Item("Param"), ClsCommon.Param_Struct)    '読込み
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
        ' Builds a fixed-width key from year, year-month, prefecture and division. For example,
        ' fiscal year 2016, year-month 2017-03, prefecture 5, insurer 12 and division 3 give
        ' "2016" + "201703" + "05" + "012" + "03" = "20162017030501203". The d2 and d3 formats
        ' only pad; a value wider than the format keeps all its digits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' Maps the application root to a physical folder; the trailing "/" means the report file
        ' name can be appended directly when ReportPath is set.
        RptPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        db = New OdbcDbIf
        ' This empty DataSet is replaced by the one ExecuteSql3 returns.
        ds = New DataSet("DataSet1")
        objReportDataSource = New Microsoft.Reporting.WebForms.ReportDataSource()

        ' The SQL is built before the connection opens, so an error in building it is not caught
        ' by the Try below.
        strText = Sql_Select_Set()

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only ds.Tables(0) is used later, so the statement is expected to produce its rows as
            ' the first table.
            ds = db.ExecuteSql3(strText, -1)

            ' Reset returns the viewer to a blank state, so the report definition and data sources
            ' start empty before this request's report is set up.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = RptPath & "J0804F印.rdlc"
            ' A local report binds its data by dataset name, so this name has to match the dataset
            ' defined in the RDLC file.
            objReportDataSource.Name = "DataSet1"
            objReportDataSource.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(objReportDataSource)
            ' Renders the whole report to a PDF byte array in memory. The Nothing arguments leave
            ' device settings at their defaults and discard the returned MIME type, encoding,
            ' extension, stream list and warnings.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException to stop page processing after the PDF bytes
            ' are written.
            Response.End()

            ds.Dispose()
            objReportDataSource = Nothing

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, on the Response.End abort and on errors, so the ODBC connection is
            ' released on each path.
            db.Disconnect()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a single SELECT that joins four JISYFINP tables on fiscal year (NENDO), prefecture
    ''' (TCD) and insurer (HCD). It adds lookups from an insurer master, JISY09F42, a prefecture
    ''' master, 状況F and GENGO, plus era-text and date columns computed in VB. Rows are filtered to
    ''' the session's fiscal year and prefecture and ordered by HCD, so the report gets one row per
    ''' insurer unless a joined lookup repeats it. All values are concatenated into the text rather
    ''' than passed as parameters.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""
        strSQL = "select "
        ' Every column from the four main tables is aliased with its table prefix, such as
        ' tb1_J101101, so the report fields can tell apart columns from tb1 to tb4.
        strSQL &= " tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        ' Each table contributes groups of seven columns, suffixes 01 to 07, keyed by a row code.
        ' tb1 and tb2 list groups 11 to 18, then 10, then 19.
        strSQL &= ",tb1.J101101 as tb1_J101101"
        strSQL &= ",tb1.J101102 as tb1_J101102"
        strSQL &= ",tb1.J101103 as tb1_J101103"
        strSQL &= ",tb1.J101104 as tb1_J101104"
        strSQL &= ",tb1.J101105 as tb1_J101105"
        strSQL &= ",tb1.J101106 as tb1_J101106"
        strSQL &= ",tb1.J101107 as tb1_J101107"
        strSQL &= ",tb1.J101201 as tb1_J101201"
        strSQL &= ",tb1.J101202 as tb1_J101202"
        strSQL &= ",tb1.J101203 as tb1_J101203"
        strSQL &= ",tb1.J101204 as tb1_J101204"
        strSQL &= ",tb1.J101205 as tb1_J101205"
        strSQL &= ",tb1.J101206 as tb1_J101206"
        strSQL &= ",tb1.J101207 as tb1_J101207"
        strSQL &= ",tb1.J101301 as tb1_J101301"
        strSQL &= ",tb1.J101302 as tb1_J101302"
        strSQL &= ",tb1.J101303 as tb1_J101303"
        strSQL &= ",tb1.J101304 as tb1_J101304"
        strSQL &= ",tb1.J101305 as tb1_J101305"
        strSQL &= ",tb1.J101306 as tb1_J101306"
        strSQL &= ",tb1.J101307 as tb1_J101307"
        strSQL &= ",tb1.J101401 as tb1_J101401"
        strSQL &= ",tb1.J101402 as tb1_J101402"
        strSQL &= ",tb1.J101403 as tb1_J101403"
        strSQL &= ",tb1.J101404 as tb1_J101404"
        strSQL &= ",tb1.J101405 as tb1_J101405"
        strSQL &= ",tb1.J101406 as tb1_J101406"
        strSQL &= ",tb1.J101407 as tb1_J101407"
        strSQL &= ",tb1.J101501 as tb1_J101501"
        strSQL &= ",tb1.J101502 as tb1_J101502"
        strSQL &= ",tb1.J101503 as tb1_J101503"
        strSQL &= ",tb1.J101504 as tb1_J101504"
        strSQL &= ",tb1.J101505 as tb1_J101505"
        strSQL &= ",tb1.J101506 as tb1_J101506"
        strSQL &= ",tb1.J101507 as tb1_J101507"
        strSQL &= ",tb1.J101601 as tb1_J101601"
        strSQL &= ",tb1.J101602 as tb1_J101602"
        strSQL &= ",tb1.J101603 as tb1_J101603"
        strSQL &= ",tb1.J101604 as tb1_J101604"
        strSQL &= ",tb1.J101605 as tb1_J101605"
        strSQL &= ",tb1.J101606 as tb1_J101606"
        strSQL &= ",tb1.J101607 as tb1_J101607"
        strSQL &= ",tb1.J101701 as tb1_J101701"
        strSQL &= ",tb1.J101702 as tb1_J101702"
        strSQL &= ",tb1.J101703 as tb1_J101703"
        strSQL &= ",tb1.J101704 as tb1_J101704"
        strSQL &= ",tb1.J101705 as tb1_J101705"
        strSQL &= ",tb1.J101706 as tb1_J101706"
        strSQL &= ",tb1.J101707 as tb1_J101707"
        strSQL &= ",tb1.J101801 as tb1_J101801"
        strSQL &= ",tb1.J101802 as tb1_J101802"
        strSQL &= ",tb1.J101803 as tb1_J101803"
        strSQL &= ",tb1.J101804 as tb1_J101804"
        strSQL &= ",tb1.J101805 as tb1_J101805"
        strSQL &= ",tb1.J101806 as tb1_J101806"
        strSQL &= ",tb1.J101807 as tb1_J101807"
        strSQL &= ",tb1.J101001 as tb1_J101001"
        strSQL &= ",tb1.J101002 as tb1_J101002"
        strSQL &= ",tb1.J101003 as tb1_J101003"
        strSQL &= ",tb1.J101004 as tb1_J101004"
        strSQL &= ",tb1.J101005 as tb1_J101005"
        strSQL &= ",tb1.J101006 as tb1_J101006"
        strSQL &= ",tb1.J101007 as tb1_J101007"
        strSQL &= ",tb1.J101901 as tb1_J101901"
        strSQL &= ",tb1.J101902 as tb1_J101902"
        strSQL &= ",tb1.J101903 as tb1_J101903"
        strSQL &= ",tb1.J101904 as tb1_J101904"
        strSQL &= ",tb1.J101905 as tb1_J101905"
        strSQL &= ",tb1.J101906 as tb1_J101906"
        strSQL &= ",tb1.J101907 as tb1_J101907"

        strSQL &= ",tb2.J201101 as tb2_J201101"
        strSQL &= ",tb2.J201102 as tb2_J201102"
        strSQL &= ",tb2.J201103 as tb2_J201103"
        strSQL &= ",tb2.J201104 as tb2_J201104"
        strSQL &= ",tb2.J201105 as tb2_J201105"
        strSQL &= ",tb2.J201106 as tb2_J201106"
        strSQL &= ",tb2.J201107 as tb2_J201107"
        strSQL &= ",tb2.J201201 as tb2_J201201"
        strSQL &= ",tb2.J201202 as tb2_J201202"
        strSQL &= ",tb2.J201203 as tb2_J201203"
        strSQL &= ",tb2.J201204 as tb2_J201204"
        strSQL &= ",tb2.J201205 as tb2_J201205"
        strSQL &= ",tb2.J201206 as tb2_J201206"
        strSQL &= ",tb2.J201207 as tb2_J201207"
        strSQL &= ",tb2.J201301 as tb2_J201301"
        strSQL &= ",tb2.J201302 as tb2_J201302"
        strSQL &= ",tb2.J201303 as tb2_J201303"
        strSQL &= ",tb2.J201304 as tb2_J201304"
        strSQL &= ",tb2.J201305 as tb2_J201305"
        strSQL &= ",tb2.J201306 as tb2_J201306"
        strSQL &= ",tb2.J201307 as tb2_J201307"
        strSQL &= ",tb2.J201401 as tb2_J201401"
        strSQL &= ",tb2.J201402 as tb2_J201402"
        strSQL &= ",tb2.J201403 as tb2_J201403"
        strSQL &= ",tb2.J201404 as tb2_J201404"
        strSQL &= ",tb2.J201405 as tb2_J201405"
        strSQL &= ",tb2.J201406 as tb2_J201406"
        strSQL &= ",tb2.J201407 as tb2_J201407"
        strSQL &= ",tb2.J201501 as tb2_J201501"
        strSQL &= ",tb2.J201502 as tb2_J201502"
        strSQL &= ",tb2.J201503 as tb2_J201503"
        strSQL &= ",tb2.J201504 as tb2_J201504"
        strSQL &= ",tb2.J201505 as tb2_J201505"
        strSQL &= ",tb2.J201506 as tb2_J201506"
        strSQL &= ",tb2.J201507 as tb2_J201507"
        strSQL &= ",tb2.J201601 as tb2_J201601"
        strSQL &= ",tb2.J201602 as tb2_J201602"
        strSQL &= ",tb2.J201603 as tb2_J201603"
        strSQL &= ",tb2.J201604 as tb2_J201604"
        strSQL &= ",tb2.J201605 as tb2_J201605"
        strSQL &= ",tb2.J201606 as tb2_J201606"
        strSQL &= ",tb2.J201607 as tb2_J201607"
        strSQL &= ",tb2.J201701 as tb2_J201701"
        strSQL &= ",tb2.J201702 as tb2_J201702"
        strSQL &= ",tb2.J201703 as tb2_J201703"
        strSQL &= ",tb2.J201704 as tb2_J201704"
        strSQL &= ",tb2.J201705 as tb2_J201705"
        strSQL &= ",tb2.J201706 as tb2_J201706"
        strSQL &= ",tb2.J201707 as tb2_J201707"
        strSQL &= ",tb2.J201801 as tb2_J201801"
        strSQL &= ",tb2.J201802 as tb2_J201802"
        strSQL &= ",tb2.J201803 as tb2_J201803"
        strSQL &= ",tb2.J201804 as tb2_J201804"
        strSQL &= ",tb2.J201805 as tb2_J201805"
        strSQL &= ",tb2.J201806 as tb2_J201806"
        strSQL &= ",tb2.J201807 as tb2_J201807"
        strSQL &= ",tb2.J201001 as tb2_J201001"
        strSQL &= ",tb2.J201002 as tb2_J201002"
        strSQL &= ",tb2.J201003 as tb2_J201003"
        strSQL &= ",tb2.J201004 as tb2_J201004"
        strSQL &= ",tb2.J201005 as tb2_J201005"
        strSQL &= ",tb2.J201006 as tb2_J201006"
        strSQL &= ",tb2.J201007 as tb2_J201007"
        strSQL &= ",tb2.J201901 as tb2_J201901"
        strSQL &= ",tb2.J201902 as tb2_J201902"
        strSQL &= ",tb2.J201903 as tb2_J201903"
        strSQL &= ",tb2.J201904 as tb2_J201904"
        strSQL &= ",tb2.J201905 as tb2_J201905"
        strSQL &= ",tb2.J201906 as tb2_J201906"
        strSQL &= ",tb2.J201907 as tb2_J201907"

        ' tb3 and tb4 list groups 11 to 15, 17, 18, 10 and 19, with no 16 group, so the report has
        ' no tb3_J3016xx or tb4_J4016xx fields.
        strSQL &= ",tb3.J301101 as tb3_J301101"
        strSQL &= ",tb3.J301102 as tb3_J301102"
        strSQL &= ",tb3.J301103 as tb3_J301103"
        strSQL &= ",tb3.J301104 as tb3_J301104"
        strSQL &= ",tb3.J301105 as tb3_J301105"
        strSQL &= ",tb3.J301106 as tb3_J301106"
        strSQL &= ",tb3.J301107 as tb3_J301107"
        strSQL &= ",tb3.J301201 as tb3_J301201"
        strSQL &= ",tb3.J301202 as tb3_J301202"
        strSQL &= ",tb3.J301203 as tb3_J301203"
        strSQL &= ",tb3.J301204 as tb3_J301204"
        strSQL &= ",tb3.J301205 as tb3_J301205"
        strSQL &= ",tb3.J301206 as tb3_J301206"
        strSQL &= ",tb3.J301207 as tb3_J301207"
        strSQL &= ",tb3.J301301 as tb3_J301301"
        strSQL &= ",tb3.J301302 as tb3_J301302"
        strSQL &= ",tb3.J301303 as tb3_J301303"
        strSQL &= ",tb3.J301304 as tb3_J301304"
        strSQL &= ",tb3.J301305 as tb3_J301305"
        strSQL &= ",tb3.J301306 as tb3_J301306"
        strSQL &= ",tb3.J301307 as tb3_J301307"
        strSQL &= ",tb3.J301401 as tb3_J301401"
        strSQL &= ",tb3.J301402 as tb3_J301402"
        strSQL &= ",tb3.J301403 as tb3_J301403"
        strSQL &= ",tb3.J301404 as tb3_J301404"
        strSQL &= ",tb3.J301405 as tb3_J301405"
        strSQL &= ",tb3.J301406 as tb3_J301406"
        strSQL &= ",tb3.J301407 as tb3_J301407"
        strSQL &= ",tb3.J301501 as tb3_J301501"
        strSQL &= ",tb3.J301502 as tb3_J301502"
        strSQL &= ",tb3.J301503 as tb3_J301503"
        strSQL &= ",tb3.J301504 as tb3_J301504"
        strSQL &= ",tb3.J301505 as tb3_J301505"
        strSQL &= ",tb3.J301506 as tb3_J301506"
        strSQL &= ",tb3.J301507 as tb3_J301507"
        strSQL &= ",tb3.J301701 as tb3_J301701"
        strSQL &= ",tb3.J301702 as tb3_J301702"
        strSQL &= ",tb3.J301703 as tb3_J301703"
        strSQL &= ",tb3.J301704 as tb3_J301704"
        strSQL &= ",tb3.J301705 as tb3_J301705"
        strSQL &= ",tb3.J301706 as tb3_J301706"
        strSQL &= ",tb3.J301707 as tb3_J301707"
        strSQL &= ",tb3.J301801 as tb3_J301801"
        strSQL &= ",tb3.J301802 as tb3_J301802"
        strSQL &= ",tb3.J301803 as tb3_J301803"
        strSQL &= ",tb3.J301804 as tb3_J301804"
        strSQL &= ",tb3.J301805 as tb3_J301805"
        strSQL &= ",tb3.J301806 as tb3_J301806"
        strSQL &= ",tb3.J301807 as tb3_J301807"
        strSQL &= ",tb3.J301001 as tb3_J301001"
        strSQL &= ",tb3.J301002 as tb3_J301002"
        strSQL &= ",tb3.J301003 as tb3_J301003"
        strSQL &= ",tb3.J301004 as tb3_J301004"
        strSQL &= ",tb3.J301005 as tb3_J301005"
        strSQL &= ",tb3.J301006 as tb3_J301006"
        strSQL &= ",tb3.J301007 as tb3_J301007"
        strSQL &= ",tb3.J301901 as tb3_J301901"
        strSQL &= ",tb3.J301902 as tb3_J301902"
        strSQL &= ",tb3.J301903 as tb3_J301903"
        strSQL &= ",tb3.J301904 as tb3_J301904"
        strSQL &= ",tb3.J301905 as tb3_J301905"
        strSQL &= ",tb3.J301906 as tb3_J301906"
        strSQL &= ",tb3.J301907 as tb3_J301907"

        strSQL &= ",tb4.J401101 as tb4_J401101"
        strSQL &= ",tb4.J401102 as tb4_J401102"
        strSQL &= ",tb4.J401103 as tb4_J401103"
        strSQL &= ",tb4.J401104 as tb4_J401104"
        strSQL &= ",tb4.J401105 as tb4_J401105"
        strSQL &= ",tb4.J401106 as tb4_J401106"
        strSQL &= ",tb4.J401107 as tb4_J401107"
        strSQL &= ",tb4.J401201 as tb4_J401201"
        strSQL &= ",tb4.J401202 as tb4_J401202"
        strSQL &= ",tb4.J401203 as tb4_J401203"
        strSQL &= ",tb4.J401204 as tb4_J401204"
        strSQL &= ",tb4.J401205 as tb4_J401205"
        strSQL &= ",tb4.J401206 as tb4_J401206"
        strSQL &= ",tb4.J401207 as tb4_J401207"
        strSQL &= ",tb4.J401301 as tb4_J401301"
        strSQL &= ",tb4.J401302 as tb4_J401302"
        strSQL &= ",tb4.J401303 as tb4_J401303"
        strSQL &= ",tb4.J401304 as tb4_J401304"
        strSQL &= ",tb4.J401305 as tb4_J401305"
        strSQL &= ",tb4.J401306 as tb4_J401306"
        strSQL &= ",tb4.J401307 as tb4_J401307"
        strSQL &= ",tb4.J401401 as tb4_J401401"
        strSQL &= ",tb4.J401402 as tb4_J401402"
        strSQL &= ",tb4.J401403 as tb4_J401403"
        strSQL &= ",tb4.J401404 as tb4_J401404"
        strSQL &= ",tb4.J401405 as tb4_J401405"
        strSQL &= ",tb4.J401406 as tb4_J401406"
        strSQL &= ",tb4.J401407 as tb4_J401407"
        strSQL &= ",tb4.J401501 as tb4_J401501"
        strSQL &= ",tb4.J401502 as tb4_J401502"
        strSQL &= ",tb4.J401503 as tb4_J401503"
        strSQL &= ",tb4.J401504 as tb4_J401504"
        strSQL &= ",tb4.J401505 as tb4_J401505"
        strSQL &= ",tb4.J401506 as tb4_J401506"
        strSQL &= ",tb4.J401507 as tb4_J401507"
        strSQL &= ",tb4.J401701 as tb4_J401701"
        strSQL &= ",tb4.J401702 as tb4_J401702"
        strSQL &= ",tb4.J401703 as tb4_J401703"
        strSQL &= ",tb4.J401704 as tb4_J401704"
        strSQL &= ",tb4.J401705 as tb4_J401705"
        strSQL &= ",tb4.J401706 as tb4_J401706"
        strSQL &= ",tb4.J401707 as tb4_J401707"
        strSQL &= ",tb4.J401801 as tb4_J401801"
        strSQL &= ",tb4.J401802 as tb4_J401802"
        strSQL &= ",tb4.J401803 as tb4_J401803"
        strSQL &= ",tb4.J401804 as tb4_J401804"
        strSQL &= ",tb4.J401805 as tb4_J401805"
        strSQL &= ",tb4.J401806 as tb4_J401806"
        strSQL &= ",tb4.J401807 as tb4_J401807"
        strSQL &= ",tb4.J401001 as tb4_J401001"
        strSQL &= ",tb4.J401002 as tb4_J401002"
        strSQL &= ",tb4.J401003 as tb4_J401003"
        strSQL &= ",tb4.J401004 as tb4_J401004"
        strSQL &= ",tb4.J401005 as tb4_J401005"
        strSQL &= ",tb4.J401006 as tb4_J401006"
        strSQL &= ",tb4.J401007 as tb4_J401007"
        strSQL &= ",tb4.J401901 as tb4_J401901"
        strSQL &= ",tb4.J401902 as tb4_J401902"
        strSQL &= ",tb4.J401903 as tb4_J401903"
        strSQL &= ",tb4.J401904 as tb4_J401904"
        strSQL &= ",tb4.J401905 as tb4_J401905"
        strSQL &= ",tb4.J401906 as tb4_J401906"
        strSQL &= ",tb4.J401907 as tb4_J401907"

        ' Correlated scalar subquery that gives the insurer name for the current row's TCD/HCD. It
        ' returns NULL when no master row matches, and the database raises an error if more than
        ' one row matches.
        strSQL &= ",(select HNM from 保険者マスタ where " & _
                    " TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as HNAME"
        ' Each JISY09F42 value is fetched by its own correlated subquery on the same NENDO/TCD/HCD
        ' key, with the same NULL-or-error behaviour for zero or several matches. The J1 and J2
        ' groups take suffixes 01 to 06, 08 and 09.
        strSQL &= ",(select J1501 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J1501"
        strSQL &= ",(select J1502 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J1502"
        strSQL &= ",(select J1503 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J1503"
        strSQL &= ",(select J1504 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J1504"
        strSQL &= ",(select J1505 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J1505"
        strSQL &= ",(select J1506 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J1506"
        strSQL &= ",(select J1508 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J1508"
        strSQL &= ",(select J1509 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J1509"

        strSQL &= ",(select J2501 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J2501"
        strSQL &= ",(select J2502 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J2502"
        strSQL &= ",(select J2503 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J2503"
        strSQL &= ",(select J2504 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J2504"
        strSQL &= ",(select J2505 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J2505"
        strSQL &= ",(select J2506 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J2506"
        strSQL &= ",(select J2508 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J2508"
        strSQL &= ",(select J2509 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J2509"

        ' The J3 and J4 groups take suffixes 01 to 05, 08 and 09, with no 06 column.
        strSQL &= ",(select J3501 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J3501"
        strSQL &= ",(select J3502 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J3502"
        strSQL &= ",(select J3503 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J3503"
        strSQL &= ",(select J3504 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J3504"
        strSQL &= ",(select J3505 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J3505"
        strSQL &= ",(select J3508 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J3508"
        strSQL &= ",(select J3509 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J3509"

        strSQL &= ",(select J4501 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J4501"
        strSQL &= ",(select J4502 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J4502"
        strSQL &= ",(select J4503 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J4503"
        strSQL &= ",(select J4504 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J4504"
        strSQL &= ",(select J4505 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J4505"
        strSQL &= ",(select J4508 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J4508"
        strSQL &= ",(select J4509 from JISY09F42 where " & _
                    " NENDO=tb1.NENDO " & _
                    " and  TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as J4509"

        ' A single extra JISY09F42 value, J0151, fetched with the same key match as the grouped
        ' columns above.
        strSQL &= ",(select J0151 from JISY09F42 where " & _
            " NENDO=tb1.NENDO " & _
            " and  TCD=tb1.TCD " & _
            " and  HCD=tb1.HCD" & _
            ") as J0151"

        '和暦
        strSQL &= ",'" & cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"
        ' Era labels for the five years after and (below) the five years before the fiscal year
        ' are computed in VB and embedded as string literals, with spaces removed. DateAdd("yyyy",
        ' 1, …) moves the same month and day forward one year, so 2016-04-01 gives 2017-04-01. The
        ' date reaches GetWareki through CStr, which formats it by the current culture.
        strSQL &= ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki1"
        strSQL &= ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki2"
        strSQL &= ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki3"
        strSQL &= ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki4"
        strSQL &= ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki5"

        ' Negative offsets use names with a leading zero, so Wareki01 is one year earlier and
        ' Wareki05 is five years earlier.
        strSQL &= ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki03"
        strSQL &= ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki04"
        strSQL &= ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki05"

        '保険者印
        strSQL &= ", hm1.TNM as hm1_TNM"
        ' hm1 comes from the insurer-master left join and tm1 from the prefecture-master left join
        ' on TCD alone. A missing master row yields NULL names rather than dropping the insurer.
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        '支部が設定された場合、旧支部コードを表示する。（要望表№388登録№373 2012.3.9)
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        '状況fの印刷F取得用
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        ' jm1 is 状況F grouped on all seven selected columns and limited to DIV 'J'. Grouping merges
        ' identical rows, but a key with differing 印刷F or check date/time values yields several
        ' jm1 rows, and the report row repeats once for each. The check time is returned as
        ' 24-hour text.
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        '元号
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        ' Each gmN pair holds the era name and start date from the GENGO row whose SDATE–EDATE
        ' range contains, in order, the fiscal-year date, the year-month date and stuki.
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' And binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999. Those insurer
        ' numbers step back three months from the year-month, and all others step back two. For
        ' 2017-03-01, insurer 150 gives 2016-12-01 and insurer 300 gives 2017-01-01. stuki is
        ' embedded below as a literal using the default Date-to-string conversion.
        stuki = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))

        '追加2017.03.24
        strSQL &= ",'" & stuki & "' as stuki"


        ' The inner joins keep only keys present in all four JISYFINP tables; an insurer missing
        ' from any one of them is left out of the report.
        strSQL &= " from JISYFINP1 as tb1"
        strSQL &= " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL &= " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSQL &= " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        '保険者マスタ
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        '都道府県マスタ
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        '状況Fの印刷F取得用
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        '元号マスタ
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' The GENGO ranges are compared with yyyyMMdd text, whose character order matches date
        ' order. If no era contains the date, that join's columns are NULL; if ranges overlap,
        ' every report row is repeated for each matching era.
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with the fiscal-year Date converted to text by default formatting
        ' inside quotes, while TCD is compared as a bare number. Together the conditions restrict
        ' the result to one fiscal year and one prefecture, and the ordering gives ascending HCD.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL &= " order by tb1.hcd"
        strSQL &= ";"

        Return strSQL
    End Function
    ''' <summary>
    ''' Reports an error by writing an inline script into the response that shows an alert with the
    ''' two messages on separate lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String

        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks, so text such as an
        ' exception message cannot end the single-quoted alert string early.
        msg += "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        msg += "<" & "/script>"
        Response.Write(msg)

    End Sub

End Class
