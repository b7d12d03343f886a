' Renders one prefecture's fiscal-year report as a PDF written straight into the HTTP response. On
' load the page reads the parameter structure from the session and copies its values into page
' fields. It then builds one SELECT statement that joins four input tables on NENDO, TCD and HCD
' and adds insurer, prefecture, status and era lookups. The first table of the query result is
' bound as "DataSet1" to a local RDLC report, which is rendered to PDF bytes and sent as the
' response body before the response is ended. Any other exception is shown as a browser alert, and
' the Finally block closes the database connection whenever the Try has been entered.
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI
Imports System.Web
Imports System.Web.Configuration
Imports System.Web.UI.WebControls

Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.Odbc

''' <summary>
''' Has no postback or button handling: every request runs the whole query-and-render path in
''' Page_Load and returns a PDF, not HTML.
''' </summary>
Public Class J07025F印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page fields holding copies of the session parameters; they are filled on every load, because
    ''' page instances do not survive between requests.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer '都道府県番号を退避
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
    ''' <summary>
    ''' Concatenation of the fiscal year (4 digits), the year-month (6 digits), the prefecture
    ''' number padded to 2 digits, the insurer number padded to 3 and the division padded to 2; for
    ''' example prefecture 5, insurer 12 and division 3 give a key ending in "0501203".
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' Upper bound 8, so the array holds nine elements, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Stays Nothing until Page_Load copies the session value into it.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = Nothing

    ''' <summary>
    ''' Flow: check the session, copy the parameters, build the SQL, connect, run the query, bind
    ''' the report, render it to PDF and end the response; the connection is closed in Finally.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        'パラメータチェック
        If Session("Param") Is Nothing Then
            ' Redirect ends the current response, so the field copies below run only when the
            ' session holds the parameter structure.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The cast assumes the session value was stored as ClsCommon.Param_Struct; a value of
            ' another type throws here, outside the Try.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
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

        'キー項目
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        'レポート格納フォルダパス
        Dim sfolder As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        ' Created before the Try so that the Finally block can call Disconnect on it even if
        ' Connect fails.
        Dim db_handle As OdbcDbIf
        db_handle = New OdbcDbIf
        ' This empty placeholder is replaced by the DataSet that the query returns.
        Dim ds As New DataSet("DataSet1")
        Dim reportDataSource As New ReportDataSource()

        'SQL文
        Dim sSql As String
        ' Built before connecting; the statement embeds the prefecture, fiscal year and year-month
        ' copied from the session above.
        sSql = Sql_Select_Set()

        ' Connect, query, render and write all run inside this Try, so a failure at any step
        ' reaches the same handlers and the same Disconnect.
        Try
            '***********************************
            '**2.DB接続
            '***********************************
            db_handle.Connect("kokuho", "kokuho", "<db-password>", -1)
            ' Only Tables(0) of the returned DataSet is used; an empty result still yields a PDF,
            ' just without data rows.
            ds = db_handle.ExecuteSql3(sSql, -1)

            ' Reset clears any earlier report definition and data sources before the path and data
            ' are set.
            ReportViewer1.Reset()
            ' The .rdlc file is looked up in the application root folder resolved above, under the
            ' same name as this class.
            ReportViewer1.LocalReport.ReportPath = sfolder + "J07025F印.rdlc"
            ' The name must match the dataset name declared inside the .rdlc file, or rendering
            ' fails for lack of data.
            reportDataSource.Name = "DataSet1"
            reportDataSource.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(reportDataSource)
            ' These variables receive the outputs of Render; none of them is read afterwards.
            Dim mimeType, encoding, extension As String
            Dim streamids() As String, warnings() As Warning
            ' Passing Nothing as device info renders the PDF with the report's own page settings.
            Dim bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)
            ' The PDF bytes replace any page markup as the whole body of the response.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException, which the first
            ' Catch below absorbs.
            Response.End()

            ds.Dispose()
            reportDataSource = Nothing

        Catch ex As System.Threading.ThreadAbortException
            '不正終了

        Catch ex As Exception
            ' The alert script is written into the response body; it reaches the browser only when
            ' the failure happened before the PDF was written.
            JMsgBox("Page_Load", ex.Message)

        Finally
            '***********************************
            '**　6. DB切断
            '***********************************
            db_handle.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the full SELECT text: one row per insurer (HCD) of the session's prefecture and
    ''' fiscal year, with columns aliased so that each report field name is unique.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim UpdateKey As String = ""

        ' The statement is assembled by appending one select-list item per line, so every item
        ' after the first starts with a comma.
        UpdateKey = "select "

        ' tb1 supplies the key columns TCD, HCD and NENDO; the tb2, tb3 and tb4 columns come from
        ' rows matched on those same keys.
        UpdateKey &= " tb1.TCD as tb1_TCD"
        UpdateKey &= ",tb1.HCD as tb1_HCD"
        UpdateKey &= ",tb1.NENDO as tb1_NENDO"
        UpdateKey &= ",tb1.J101101 as tb1_J101101"
        UpdateKey &= ",tb1.J101102 as tb1_J101102"
        UpdateKey &= ",tb1.J101103 as tb1_J101103"
        UpdateKey &= ",tb1.J101104 as tb1_J101104"
        UpdateKey &= ",tb1.J101105 as tb1_J101105"
        UpdateKey &= ",tb1.J101106 as tb1_J101106"
        UpdateKey &= ",tb1.J101107 as tb1_J101107"
        UpdateKey &= ",tb1.J101108 as tb1_J101108"
        UpdateKey &= ",tb1.J101109 as tb1_J101109"
        UpdateKey &= ",tb1.J101201 as tb1_J101201"
        UpdateKey &= ",tb1.J101202 as tb1_J101202"
        UpdateKey &= ",tb1.J101203 as tb1_J101203"
        UpdateKey &= ",tb1.J101204 as tb1_J101204"
        UpdateKey &= ",tb1.J101205 as tb1_J101205"
        UpdateKey &= ",tb1.J101206 as tb1_J101206"
        UpdateKey &= ",tb1.J101207 as tb1_J101207"
        UpdateKey &= ",tb1.J101208 as tb1_J101208"
        UpdateKey &= ",tb1.J101209 as tb1_J101209"
        UpdateKey &= ",tb1.J101301 as tb1_J101301"
        UpdateKey &= ",tb1.J101302 as tb1_J101302"
        UpdateKey &= ",tb1.J101303 as tb1_J101303"
        UpdateKey &= ",tb1.J101304 as tb1_J101304"
        UpdateKey &= ",tb1.J101305 as tb1_J101305"
        UpdateKey &= ",tb1.J101306 as tb1_J101306"
        UpdateKey &= ",tb1.J101307 as tb1_J101307"
        UpdateKey &= ",tb1.J101308 as tb1_J101308"
        UpdateKey &= ",tb1.J101309 as tb1_J101309"
        UpdateKey &= ",tb1.J101401 as tb1_J101401"
        UpdateKey &= ",tb1.J101402 as tb1_J101402"
        UpdateKey &= ",tb1.J101403 as tb1_J101403"
        UpdateKey &= ",tb1.J101404 as tb1_J101404"
        UpdateKey &= ",tb1.J101405 as tb1_J101405"
        UpdateKey &= ",tb1.J101406 as tb1_J101406"
        UpdateKey &= ",tb1.J101407 as tb1_J101407"
        UpdateKey &= ",tb1.J101408 as tb1_J101408"
        UpdateKey &= ",tb1.J101409 as tb1_J101409"
        UpdateKey &= ",tb1.J101501 as tb1_J101501"
        UpdateKey &= ",tb1.J101502 as tb1_J101502"
        UpdateKey &= ",tb1.J101503 as tb1_J101503"
        UpdateKey &= ",tb1.J101504 as tb1_J101504"
        UpdateKey &= ",tb1.J101505 as tb1_J101505"
        UpdateKey &= ",tb1.J101506 as tb1_J101506"
        UpdateKey &= ",tb1.J101507 as tb1_J101507"
        UpdateKey &= ",tb1.J101508 as tb1_J101508"
        UpdateKey &= ",tb1.J101509 as tb1_J101509"
        UpdateKey &= ",tb1.J101601 as tb1_J101601"
        UpdateKey &= ",tb1.J101602 as tb1_J101602"
        UpdateKey &= ",tb1.J101603 as tb1_J101603"
        UpdateKey &= ",tb1.J101604 as tb1_J101604"
        UpdateKey &= ",tb1.J101605 as tb1_J101605"
        UpdateKey &= ",tb1.J101606 as tb1_J101606"
        UpdateKey &= ",tb1.J101607 as tb1_J101607"
        UpdateKey &= ",tb1.J101608 as tb1_J101608"
        UpdateKey &= ",tb1.J101609 as tb1_J101609"
        UpdateKey &= ",tb1.J101701 as tb1_J101701"
        UpdateKey &= ",tb1.J101702 as tb1_J101702"
        UpdateKey &= ",tb1.J101703 as tb1_J101703"
        UpdateKey &= ",tb1.J101704 as tb1_J101704"
        UpdateKey &= ",tb1.J101705 as tb1_J101705"
        UpdateKey &= ",tb1.J101706 as tb1_J101706"
        UpdateKey &= ",tb1.J101707 as tb1_J101707"
        UpdateKey &= ",tb1.J101708 as tb1_J101708"
        UpdateKey &= ",tb1.J101709 as tb1_J101709"
        UpdateKey &= ",tb1.J101801 as tb1_J101801"
        UpdateKey &= ",tb1.J101802 as tb1_J101802"
        UpdateKey &= ",tb1.J101803 as tb1_J101803"
        UpdateKey &= ",tb1.J101804 as tb1_J101804"
        UpdateKey &= ",tb1.J101805 as tb1_J101805"
        UpdateKey &= ",tb1.J101806 as tb1_J101806"
        UpdateKey &= ",tb1.J101807 as tb1_J101807"
        UpdateKey &= ",tb1.J101808 as tb1_J101808"
        UpdateKey &= ",tb1.J101809 as tb1_J101809"
        UpdateKey &= ",tb1.J101001 as tb1_J101001"
        UpdateKey &= ",tb1.J101002 as tb1_J101002"
        UpdateKey &= ",tb1.J101003 as tb1_J101003"
        UpdateKey &= ",tb1.J101004 as tb1_J101004"
        UpdateKey &= ",tb1.J101005 as tb1_J101005"
        UpdateKey &= ",tb1.J101006 as tb1_J101006"
        UpdateKey &= ",tb1.J101007 as tb1_J101007"
        UpdateKey &= ",tb1.J101008 as tb1_J101008"
        UpdateKey &= ",tb1.J101009 as tb1_J101009"
        UpdateKey &= ",tb1.J101901 as tb1_J101901"
        UpdateKey &= ",tb1.J101902 as tb1_J101902"
        UpdateKey &= ",tb1.J101903 as tb1_J101903"
        UpdateKey &= ",tb1.J101904 as tb1_J101904"
        UpdateKey &= ",tb1.J101905 as tb1_J101905"
        UpdateKey &= ",tb1.J101906 as tb1_J101906"
        UpdateKey &= ",tb1.J101907 as tb1_J101907"
        UpdateKey &= ",tb1.J101908 as tb1_J101908"
        UpdateKey &= ",tb1.J101909 as tb1_J101909"

        ' Each alias puts the table prefix before the column name, giving flat, distinct field
        ' names that the report definition refers to.
        UpdateKey &= ",tb2.J201101 as tb2_J201101"
        UpdateKey &= ",tb2.J201102 as tb2_J201102"
        UpdateKey &= ",tb2.J201103 as tb2_J201103"
        UpdateKey &= ",tb2.J201104 as tb2_J201104"
        UpdateKey &= ",tb2.J201105 as tb2_J201105"
        UpdateKey &= ",tb2.J201106 as tb2_J201106"
        UpdateKey &= ",tb2.J201107 as tb2_J201107"
        UpdateKey &= ",tb2.J201108 as tb2_J201108"
        UpdateKey &= ",tb2.J201109 as tb2_J201109"
        UpdateKey &= ",tb2.J201201 as tb2_J201201"
        UpdateKey &= ",tb2.J201202 as tb2_J201202"
        UpdateKey &= ",tb2.J201203 as tb2_J201203"
        UpdateKey &= ",tb2.J201204 as tb2_J201204"
        UpdateKey &= ",tb2.J201205 as tb2_J201205"
        UpdateKey &= ",tb2.J201206 as tb2_J201206"
        UpdateKey &= ",tb2.J201207 as tb2_J201207"
        UpdateKey &= ",tb2.J201208 as tb2_J201208"
        UpdateKey &= ",tb2.J201209 as tb2_J201209"
        UpdateKey &= ",tb2.J201301 as tb2_J201301"
        UpdateKey &= ",tb2.J201302 as tb2_J201302"
        UpdateKey &= ",tb2.J201303 as tb2_J201303"
        UpdateKey &= ",tb2.J201304 as tb2_J201304"
        UpdateKey &= ",tb2.J201305 as tb2_J201305"
        UpdateKey &= ",tb2.J201306 as tb2_J201306"
        UpdateKey &= ",tb2.J201307 as tb2_J201307"
        UpdateKey &= ",tb2.J201308 as tb2_J201308"
        UpdateKey &= ",tb2.J201309 as tb2_J201309"
        UpdateKey &= ",tb2.J201401 as tb2_J201401"
        UpdateKey &= ",tb2.J201402 as tb2_J201402"
        UpdateKey &= ",tb2.J201403 as tb2_J201403"
        UpdateKey &= ",tb2.J201404 as tb2_J201404"
        UpdateKey &= ",tb2.J201405 as tb2_J201405"
        UpdateKey &= ",tb2.J201406 as tb2_J201406"
        UpdateKey &= ",tb2.J201407 as tb2_J201407"
        UpdateKey &= ",tb2.J201408 as tb2_J201408"
        UpdateKey &= ",tb2.J201409 as tb2_J201409"
        UpdateKey &= ",tb2.J201501 as tb2_J201501"
        UpdateKey &= ",tb2.J201502 as tb2_J201502"
        UpdateKey &= ",tb2.J201503 as tb2_J201503"
        UpdateKey &= ",tb2.J201504 as tb2_J201504"
        UpdateKey &= ",tb2.J201505 as tb2_J201505"
        UpdateKey &= ",tb2.J201506 as tb2_J201506"
        UpdateKey &= ",tb2.J201507 as tb2_J201507"
        UpdateKey &= ",tb2.J201508 as tb2_J201508"
        UpdateKey &= ",tb2.J201509 as tb2_J201509"
        UpdateKey &= ",tb2.J201601 as tb2_J201601"
        UpdateKey &= ",tb2.J201602 as tb2_J201602"
        UpdateKey &= ",tb2.J201603 as tb2_J201603"
        UpdateKey &= ",tb2.J201604 as tb2_J201604"
        UpdateKey &= ",tb2.J201605 as tb2_J201605"
        UpdateKey &= ",tb2.J201606 as tb2_J201606"
        UpdateKey &= ",tb2.J201607 as tb2_J201607"
        UpdateKey &= ",tb2.J201608 as tb2_J201608"
        UpdateKey &= ",tb2.J201609 as tb2_J201609"
        UpdateKey &= ",tb2.J201701 as tb2_J201701"
        UpdateKey &= ",tb2.J201702 as tb2_J201702"
        UpdateKey &= ",tb2.J201703 as tb2_J201703"
        UpdateKey &= ",tb2.J201704 as tb2_J201704"
        UpdateKey &= ",tb2.J201705 as tb2_J201705"
        UpdateKey &= ",tb2.J201706 as tb2_J201706"
        UpdateKey &= ",tb2.J201707 as tb2_J201707"
        UpdateKey &= ",tb2.J201708 as tb2_J201708"
        UpdateKey &= ",tb2.J201709 as tb2_J201709"
        UpdateKey &= ",tb2.J201801 as tb2_J201801"
        UpdateKey &= ",tb2.J201802 as tb2_J201802"
        UpdateKey &= ",tb2.J201803 as tb2_J201803"
        UpdateKey &= ",tb2.J201804 as tb2_J201804"
        UpdateKey &= ",tb2.J201805 as tb2_J201805"
        UpdateKey &= ",tb2.J201806 as tb2_J201806"
        UpdateKey &= ",tb2.J201807 as tb2_J201807"
        UpdateKey &= ",tb2.J201808 as tb2_J201808"
        UpdateKey &= ",tb2.J201809 as tb2_J201809"
        UpdateKey &= ",tb2.J201001 as tb2_J201001"
        UpdateKey &= ",tb2.J201002 as tb2_J201002"
        UpdateKey &= ",tb2.J201003 as tb2_J201003"
        UpdateKey &= ",tb2.J201004 as tb2_J201004"
        UpdateKey &= ",tb2.J201005 as tb2_J201005"
        UpdateKey &= ",tb2.J201006 as tb2_J201006"
        UpdateKey &= ",tb2.J201007 as tb2_J201007"
        UpdateKey &= ",tb2.J201008 as tb2_J201008"
        UpdateKey &= ",tb2.J201009 as tb2_J201009"
        UpdateKey &= ",tb2.J201901 as tb2_J201901"
        UpdateKey &= ",tb2.J201902 as tb2_J201902"
        UpdateKey &= ",tb2.J201903 as tb2_J201903"
        UpdateKey &= ",tb2.J201904 as tb2_J201904"
        UpdateKey &= ",tb2.J201905 as tb2_J201905"
        UpdateKey &= ",tb2.J201906 as tb2_J201906"
        UpdateKey &= ",tb2.J201907 as tb2_J201907"
        UpdateKey &= ",tb2.J201908 as tb2_J201908"
        UpdateKey &= ",tb2.J201909 as tb2_J201909"

        ' The tb3 and tb4 lists have no J_06xx block of columns, unlike the tb1 and tb2 lists, so
        ' the report can show only the blocks listed here.
        UpdateKey &= ",tb3.J301101 as tb3_J301101"
        UpdateKey &= ",tb3.J301102 as tb3_J301102"
        UpdateKey &= ",tb3.J301103 as tb3_J301103"
        UpdateKey &= ",tb3.J301104 as tb3_J301104"
        UpdateKey &= ",tb3.J301105 as tb3_J301105"
        UpdateKey &= ",tb3.J301106 as tb3_J301106"
        UpdateKey &= ",tb3.J301107 as tb3_J301107"
        UpdateKey &= ",tb3.J301108 as tb3_J301108"
        UpdateKey &= ",tb3.J301109 as tb3_J301109"
        UpdateKey &= ",tb3.J301201 as tb3_J301201"
        UpdateKey &= ",tb3.J301202 as tb3_J301202"
        UpdateKey &= ",tb3.J301203 as tb3_J301203"
        UpdateKey &= ",tb3.J301204 as tb3_J301204"
        UpdateKey &= ",tb3.J301205 as tb3_J301205"
        UpdateKey &= ",tb3.J301206 as tb3_J301206"
        UpdateKey &= ",tb3.J301207 as tb3_J301207"
        UpdateKey &= ",tb3.J301208 as tb3_J301208"
        UpdateKey &= ",tb3.J301209 as tb3_J301209"
        UpdateKey &= ",tb3.J301301 as tb3_J301301"
        UpdateKey &= ",tb3.J301302 as tb3_J301302"
        UpdateKey &= ",tb3.J301303 as tb3_J301303"
        UpdateKey &= ",tb3.J301304 as tb3_J301304"
        UpdateKey &= ",tb3.J301305 as tb3_J301305"
        UpdateKey &= ",tb3.J301306 as tb3_J301306"
        UpdateKey &= ",tb3.J301307 as tb3_J301307"
        UpdateKey &= ",tb3.J301308 as tb3_J301308"
        UpdateKey &= ",tb3.J301309 as tb3_J301309"
        UpdateKey &= ",tb3.J301401 as tb3_J301401"
        UpdateKey &= ",tb3.J301402 as tb3_J301402"
        UpdateKey &= ",tb3.J301403 as tb3_J301403"
        UpdateKey &= ",tb3.J301404 as tb3_J301404"
        UpdateKey &= ",tb3.J301405 as tb3_J301405"
        UpdateKey &= ",tb3.J301406 as tb3_J301406"
        UpdateKey &= ",tb3.J301407 as tb3_J301407"
        UpdateKey &= ",tb3.J301408 as tb3_J301408"
        UpdateKey &= ",tb3.J301409 as tb3_J301409"
        UpdateKey &= ",tb3.J301501 as tb3_J301501"
        UpdateKey &= ",tb3.J301502 as tb3_J301502"
        UpdateKey &= ",tb3.J301503 as tb3_J301503"
        UpdateKey &= ",tb3.J301504 as tb3_J301504"
        UpdateKey &= ",tb3.J301505 as tb3_J301505"
        UpdateKey &= ",tb3.J301506 as tb3_J301506"
        UpdateKey &= ",tb3.J301507 as tb3_J301507"
        UpdateKey &= ",tb3.J301508 as tb3_J301508"
        UpdateKey &= ",tb3.J301509 as tb3_J301509"
        UpdateKey &= ",tb3.J301701 as tb3_J301701"
        UpdateKey &= ",tb3.J301702 as tb3_J301702"
        UpdateKey &= ",tb3.J301703 as tb3_J301703"
        UpdateKey &= ",tb3.J301704 as tb3_J301704"
        UpdateKey &= ",tb3.J301705 as tb3_J301705"
        UpdateKey &= ",tb3.J301706 as tb3_J301706"
        UpdateKey &= ",tb3.J301707 as tb3_J301707"
        UpdateKey &= ",tb3.J301708 as tb3_J301708"
        UpdateKey &= ",tb3.J301709 as tb3_J301709"
        UpdateKey &= ",tb3.J301801 as tb3_J301801"
        UpdateKey &= ",tb3.J301802 as tb3_J301802"
        UpdateKey &= ",tb3.J301803 as tb3_J301803"
        UpdateKey &= ",tb3.J301804 as tb3_J301804"
        UpdateKey &= ",tb3.J301805 as tb3_J301805"
        UpdateKey &= ",tb3.J301806 as tb3_J301806"
        UpdateKey &= ",tb3.J301807 as tb3_J301807"
        UpdateKey &= ",tb3.J301808 as tb3_J301808"
        UpdateKey &= ",tb3.J301809 as tb3_J301809"
        UpdateKey &= ",tb3.J301001 as tb3_J301001"
        UpdateKey &= ",tb3.J301002 as tb3_J301002"
        UpdateKey &= ",tb3.J301003 as tb3_J301003"
        UpdateKey &= ",tb3.J301004 as tb3_J301004"
        UpdateKey &= ",tb3.J301005 as tb3_J301005"
        UpdateKey &= ",tb3.J301006 as tb3_J301006"
        UpdateKey &= ",tb3.J301007 as tb3_J301007"
        UpdateKey &= ",tb3.J301008 as tb3_J301008"
        UpdateKey &= ",tb3.J301009 as tb3_J301009"
        UpdateKey &= ",tb3.J301901 as tb3_J301901"
        UpdateKey &= ",tb3.J301902 as tb3_J301902"
        UpdateKey &= ",tb3.J301903 as tb3_J301903"
        UpdateKey &= ",tb3.J301904 as tb3_J301904"
        UpdateKey &= ",tb3.J301905 as tb3_J301905"
        UpdateKey &= ",tb3.J301906 as tb3_J301906"
        UpdateKey &= ",tb3.J301907 as tb3_J301907"
        UpdateKey &= ",tb3.J301908 as tb3_J301908"
        UpdateKey &= ",tb3.J301909 as tb3_J301909"

        UpdateKey &= ",tb4.J401101 as tb4_J401101"
        UpdateKey &= ",tb4.J401102 as tb4_J401102"
        UpdateKey &= ",tb4.J401103 as tb4_J401103"
        UpdateKey &= ",tb4.J401104 as tb4_J401104"
        UpdateKey &= ",tb4.J401105 as tb4_J401105"
        UpdateKey &= ",tb4.J401106 as tb4_J401106"
        UpdateKey &= ",tb4.J401107 as tb4_J401107"
        UpdateKey &= ",tb4.J401108 as tb4_J401108"
        UpdateKey &= ",tb4.J401109 as tb4_J401109"
        UpdateKey &= ",tb4.J401201 as tb4_J401201"
        UpdateKey &= ",tb4.J401202 as tb4_J401202"
        UpdateKey &= ",tb4.J401203 as tb4_J401203"
        UpdateKey &= ",tb4.J401204 as tb4_J401204"
        UpdateKey &= ",tb4.J401205 as tb4_J401205"
        UpdateKey &= ",tb4.J401206 as tb4_J401206"
        UpdateKey &= ",tb4.J401207 as tb4_J401207"
        UpdateKey &= ",tb4.J401208 as tb4_J401208"
        UpdateKey &= ",tb4.J401209 as tb4_J401209"
        UpdateKey &= ",tb4.J401301 as tb4_J401301"
        UpdateKey &= ",tb4.J401302 as tb4_J401302"
        UpdateKey &= ",tb4.J401303 as tb4_J401303"
        UpdateKey &= ",tb4.J401304 as tb4_J401304"
        UpdateKey &= ",tb4.J401305 as tb4_J401305"
        UpdateKey &= ",tb4.J401306 as tb4_J401306"
        UpdateKey &= ",tb4.J401307 as tb4_J401307"
        UpdateKey &= ",tb4.J401308 as tb4_J401308"
        UpdateKey &= ",tb4.J401309 as tb4_J401309"
        UpdateKey &= ",tb4.J401401 as tb4_J401401"
        UpdateKey &= ",tb4.J401402 as tb4_J401402"
        UpdateKey &= ",tb4.J401403 as tb4_J401403"
        UpdateKey &= ",tb4.J401404 as tb4_J401404"
        UpdateKey &= ",tb4.J401405 as tb4_J401405"
        UpdateKey &= ",tb4.J401406 as tb4_J401406"
        UpdateKey &= ",tb4.J401407 as tb4_J401407"
        UpdateKey &= ",tb4.J401408 as tb4_J401408"
        UpdateKey &= ",tb4.J401409 as tb4_J401409"
        UpdateKey &= ",tb4.J401501 as tb4_J401501"
        UpdateKey &= ",tb4.J401502 as tb4_J401502"
        UpdateKey &= ",tb4.J401503 as tb4_J401503"
        UpdateKey &= ",tb4.J401504 as tb4_J401504"
        UpdateKey &= ",tb4.J401505 as tb4_J401505"
        UpdateKey &= ",tb4.J401506 as tb4_J401506"
        UpdateKey &= ",tb4.J401507 as tb4_J401507"
        UpdateKey &= ",tb4.J401508 as tb4_J401508"
        UpdateKey &= ",tb4.J401509 as tb4_J401509"
        UpdateKey &= ",tb4.J401701 as tb4_J401701"
        UpdateKey &= ",tb4.J401702 as tb4_J401702"
        UpdateKey &= ",tb4.J401703 as tb4_J401703"
        UpdateKey &= ",tb4.J401704 as tb4_J401704"
        UpdateKey &= ",tb4.J401705 as tb4_J401705"
        UpdateKey &= ",tb4.J401706 as tb4_J401706"
        UpdateKey &= ",tb4.J401707 as tb4_J401707"
        UpdateKey &= ",tb4.J401708 as tb4_J401708"
        UpdateKey &= ",tb4.J401709 as tb4_J401709"
        UpdateKey &= ",tb4.J401801 as tb4_J401801"
        UpdateKey &= ",tb4.J401802 as tb4_J401802"
        UpdateKey &= ",tb4.J401803 as tb4_J401803"
        UpdateKey &= ",tb4.J401804 as tb4_J401804"
        UpdateKey &= ",tb4.J401805 as tb4_J401805"
        UpdateKey &= ",tb4.J401806 as tb4_J401806"
        UpdateKey &= ",tb4.J401807 as tb4_J401807"
        UpdateKey &= ",tb4.J401808 as tb4_J401808"
        UpdateKey &= ",tb4.J401809 as tb4_J401809"
        UpdateKey &= ",tb4.J401001 as tb4_J401001"
        UpdateKey &= ",tb4.J401002 as tb4_J401002"
        UpdateKey &= ",tb4.J401003 as tb4_J401003"
        UpdateKey &= ",tb4.J401004 as tb4_J401004"
        UpdateKey &= ",tb4.J401005 as tb4_J401005"
        UpdateKey &= ",tb4.J401006 as tb4_J401006"
        UpdateKey &= ",tb4.J401007 as tb4_J401007"
        UpdateKey &= ",tb4.J401008 as tb4_J401008"
        UpdateKey &= ",tb4.J401009 as tb4_J401009"
        UpdateKey &= ",tb4.J401901 as tb4_J401901"
        UpdateKey &= ",tb4.J401902 as tb4_J401902"
        UpdateKey &= ",tb4.J401903 as tb4_J401903"
        UpdateKey &= ",tb4.J401904 as tb4_J401904"
        UpdateKey &= ",tb4.J401905 as tb4_J401905"
        UpdateKey &= ",tb4.J401906 as tb4_J401906"
        UpdateKey &= ",tb4.J401907 as tb4_J401907"
        UpdateKey &= ",tb4.J401908 as tb4_J401908"
        UpdateKey &= ",tb4.J401909 as tb4_J401909"

        ' Each item is a correlated scalar subquery on JISY08F22A keyed by the current row's
        ' NENDO, TCD and HCD; it yields NULL when no row matches, and the database raises an error
        ' if more than one row matches.
        UpdateKey &= ",(select J1501 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1501"
        UpdateKey &= ",(select J1502 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1502"
        UpdateKey &= ",(select J1503 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1503"
        UpdateKey &= ",(select J1504 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1504"
        UpdateKey &= ",(select J1505 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1505"
        UpdateKey &= ",(select J1506 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1506"
        UpdateKey &= ",(select J1508 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1508"
        UpdateKey &= ",(select J1509 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1509"
        UpdateKey &= ",(select J3501 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3501"
        UpdateKey &= ",(select J3502 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3502"
        UpdateKey &= ",(select J3503 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3503"
        UpdateKey &= ",(select J3504 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3504"
        UpdateKey &= ",(select J3505 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3505"
        UpdateKey &= ",(select J3508 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3508"
        UpdateKey &= ",(select J3509 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3509"
        UpdateKey &= ",(select J0151 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J0151"
        UpdateKey &= ",(select J2501 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2501"
        UpdateKey &= ",(select J2502 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2502"
        UpdateKey &= ",(select J2503 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2503"
        UpdateKey &= ",(select J2504 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2504"
        UpdateKey &= ",(select J2505 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2505"
        UpdateKey &= ",(select J2506 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2506"
        UpdateKey &= ",(select J2508 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2508"
        UpdateKey &= ",(select J2509 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2509"
        UpdateKey &= ",(select J4501 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4501"
        UpdateKey &= ",(select J4502 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4502"
        UpdateKey &= ",(select J4503 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4503"
        UpdateKey &= ",(select J4504 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4504"
        UpdateKey &= ",(select J4505 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4505"
        UpdateKey &= ",(select J4508 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4508"
        UpdateKey &= ",(select J4509 from JISY08F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4509"

        ' hm1 and tm1 are left joins, so an insurer or prefecture missing from its master still
        ' appears, with NULL names.
        UpdateKey &= ", hm1.TNM as hm1_TNM"
        UpdateKey &= ", hm1.HNM as hm1_HNM"
        UpdateKey &= ", tm1.TNM as tm1_TNM"
        ' Uses the old insurer code when it is above zero and the current code otherwise,
        ' formatted as three digits without padding spaces: oldhcd 0 with hcd 7 gives "007",
        ' oldhcd 45 gives "045".
        UpdateKey &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' Status columns come from the jm1 join below; they are NULL for insurers without a
        ' matching 状況F row of division 'J'.
        UpdateKey &= ", jm1.印刷F as jm1_印刷F"
        UpdateKey &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is sent to the report as text in 24-hour hours:minutes:seconds.
        UpdateKey &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 hold the era name and start date for the fiscal year, the year-month
        ' and the shifted month stuki respectively.
        UpdateKey &= ", gm1.GENGO as gm1_GENGO"
        UpdateKey &= ", gm1.SDATE as gm1_SDATE"
        UpdateKey &= ", gm2.GENGO as gm2_GENGO"
        UpdateKey &= ", gm2.SDATE as gm2_SDATE"
        UpdateKey &= ", gm3.GENGO as gm3_GENGO"
        UpdateKey &= ", gm3.SDATE as gm3_SDATE"

        ' VB's And binds tighter than Or, so the test means insurer 1 to 299, or 0, or 999: those
        ' go back three months from the year-month, all others go back two. For a May year-month,
        ' insurer 150 gives February and insurer 300 gives March.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is inserted as a literal column through the default Date-to-String conversion, so
        ' its text follows the server culture rather than the fixed yyyyMMdd form used in the era
        ' joins.
        UpdateKey &= ",'" & stuki & "' as stuki"

        ' The inner joins keep only those keys that exist in all four JISYFINP tables; an insurer
        ' missing from any one of them is left out of the report.
        UpdateKey &= " from JISYFINP1 as tb1"
        UpdateKey &= " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        UpdateKey &= " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        UpdateKey &= " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        UpdateKey &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' Joined on TCD alone, so the prefecture master needs exactly one row per prefecture
        ' number to avoid repeating insurer rows.
        UpdateKey &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GROUP BY removes exact duplicate status rows before the join; distinct combinations
        ' of 印刷F or check date and time for the same key each still produce a separate output row.
        UpdateKey &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The era match compares yyyyMMdd strings, which sort the same way as the dates they stand
        ' for; if no era range contains the date the gm columns are NULL, and overlapping ranges
        ' would repeat each row.
        UpdateKey &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        UpdateKey &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        UpdateKey &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' The fiscal year is compared through the default Date-to-String conversion, while the
        ' prefecture number is appended as a bare integer.
        UpdateKey &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows are sorted by the current insurer code, not by the displayed hm1_hcd, so rows that
        ' show an old code keep the order of their current code.
        UpdateKey &= " order by tb1.hcd"
        UpdateKey &= ";"

        Return UpdateKey

    End Function

    ''' <summary>
    ''' Shows two lines in a browser alert: the first argument is the failing routine's name and the
    ''' second is the exception message.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim sc As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks so that the text
        ' stays inside the single-quoted literal; the VB string "\n" reaches the script as
        ' backslash-n, which JavaScript reads as a line break between the two parts.
        sc &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        sc &= "</script>"
        ' The script is written into the response body at the current position, not registered
        ' with the page's script manager.
        Response.Write(sc)
    End Sub

End Class
