' Builds a PDF report of per-insurer figures for one prefecture and one fiscal year, and sends it
' as the entire HTTP response. Page_Load takes the login parameters from session, or redirects to
' login when they are absent. It then has Sql_Select_Set build the query text from those values,
' runs the query over ODBC, binds the first result table to the local report J07023F印.rdlc as
' DataSet1, and writes the rendered bytes. Sql_Select_Set reads the fields Page_Load fills, so it
' has to run after they are copied from session. Any failure other than the thread abort raised by
' ending the response is shown through a JavaScript alert written by JMsgBox.
Option Strict On
Option Explicit On
Imports Microsoft.Reporting.WebForms
Imports System.Threading

Imports System.Web
Imports System.Data.Odbc
Imports System.Web.UI
Partial Public Class J07023F印
    Inherits System.Web.UI.Page
    'セッション情報格納
    Private guserid As String                   'ユーザＩＤ
    ''' <summary>
    ''' Prefecture code. It filters tb1.TCD in the WHERE clause and fills the two-digit prefecture
    ''' part of gchkkey.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer           '都道府県番号
    ''' <summary>
    ''' Insurer number. Sql_Select_Set uses it to choose a three-month or two-month step back for
    ''' the stuki date. It also fills the three-digit insurer part of gchkkey.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer              '保険者番号（掲載順）
    ''' <summary>
    ''' Reference month. It sets the date behind stuki and is the date looked up in the GENGO table
    ''' as gm2.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Fiscal-year date. Its text from CStr is compared with tb1.NENDO, and its yyyyMMdd form is
    ''' looked up in GENGO as gm1.
    ''' </summary>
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
    Private gupdchk(8) As String                'トラン更新チェック用
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as an empty structure. Page_Load replaces it with the copy stored in Session("Param")
    ''' before any field is read from it.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without session parameters none of the filters below has a value. Response.Redirect ends
        ' the response by aborting the thread, so the copying below runs only when the session
        ' holds Param.
        If (Session("Param") Is Nothing) Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Unboxes the session object. This cast fails if Session("Param") holds anything other
            ' than ClsCommon.Param_Struct.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Copies every session value into page fields, so the query builder reads fields rather
        ' than the session. This copying must finish before Sql_Select_Set is called.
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

        ' The key joins fixed-width parts: the 4-digit fiscal year, the yyyyMM of the month, a
        ' 2-digit prefecture, a 3-digit insurer and a 2-digit division, 17 characters in all. For
        ' example, prefecture 5, insurer 12 and division 3 give a tail of "0501203" after the ten
        ' date digits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        Dim accessPath As String

        ' Maps the application root to a physical folder. The .rdlc file is loaded from that
        ' folder, so it has to be deployed at the application root.
        accessPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        ' The DataSet and ReportDataSource are created before the Try, so the Catch and Finally
        ' blocks can rely on them existing.
        Dim Odbc As New OdbcDbIf
        Dim SelectSql As String
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource()

        ' The query text is built outside the Try, so a failure while building it is not caught by
        ' the handlers below.
        SelectSql = Sql_Select_Set()
        Try

            ' Opens the ODBC connection. The Finally block disconnects on every path, including a
            ' failed connect and the thread abort caused by Response.End.
            Odbc.Connect("kokuho", "kokuho", "<db-password>", -1)

            ' Runs the whole query in a single call. Only the first table of the returned DataSet
            ' goes to the report.
            ds = Odbc.ExecuteSql3(SelectSql, -1)


            ' Reset clears any earlier report definition and data sources, so the data source
            ' added below is the only one bound.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = accessPath & "J07023F印.rdlc"

            ' ReportViewer matches a data source to the report's dataset by name, so this name has
            ' to equal the dataset name used inside J07023F印.rdlc.
            rds.Name = "DataSet1"
            ' The DataTable's column names come from the aliases in Sql_Select_Set, and the
            ' report's fields bind to those names.
            rds.Value = ds.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' Renders the whole report to PDF in memory. Passing Nothing for the device settings
            ' and output parameters discards the MIME type, encoding, extension, stream list and
            ' warnings.
            Dim bytes() As Byte = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The content type is set only after rendering succeeds. If rendering fails, the alert
            ' written by JMsgBox goes out as ordinary page output instead of being labelled as
            ' PDF.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End sends the PDF and stops the request by raising ThreadAbortException.
            ' The first Catch swallows that exception so the normal path is not reported as an
            ' error.
            Response.End()


            ds.Dispose()
            rds = Nothing

        Catch ex As System.Threading.ThreadAbortException
            '　通常通過
        Catch ex As Exception
            ' Any other failure, such as a connection, query or render error, is shown to the user
            ' as a browser alert carrying the method name and the exception message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, on the abort from Response.End and on errors alike, so the
            ' connection is released in every case.
            Odbc.Disconnect()
        End Try
    End Sub

    '*****************************************************************
    '印刷用ＳＥＬＥＣＴ
    '*****************************************************************
    Private Function Sql_Select_Set() As String
        ' The query is built by plain string concatenation. Each fragment after the first starts
        ' with a comma or a space so the pieces join into valid SQL.
        Dim Sql As String = ""
        Sql = "select "
        ' Every column gets an alias with a table prefix, such as tb1_, so identical names cannot
        ' clash across the four joined tables. These aliases become the DataTable column names the
        ' report reads, so renaming one also means changing the report.
        Sql = Sql + " tb1.TCD as tb1_TCD"
        Sql = Sql + ",tb1.HCD as tb1_HCD"
        Sql = Sql + ",tb1.NENDO as tb1_NENDO"
        Sql = Sql + ",tb1.J101101 as tb1_J101101"
        Sql = Sql + ",tb1.J101102 as tb1_J101102"
        Sql = Sql + ",tb1.J101103 as tb1_J101103"
        Sql = Sql + ",tb1.J101104 as tb1_J101104"
        Sql = Sql + ",tb1.J101105 as tb1_J101105"
        Sql = Sql + ",tb1.J101106 as tb1_J101106"
        Sql = Sql + ",tb1.J101107 as tb1_J101107"
        Sql = Sql + ",tb1.J101108 as tb1_J101108"
        Sql = Sql + ",tb1.J101109 as tb1_J101109"
        Sql = Sql + ",tb1.J101201 as tb1_J101201"
        Sql = Sql + ",tb1.J101202 as tb1_J101202"
        Sql = Sql + ",tb1.J101203 as tb1_J101203"
        Sql = Sql + ",tb1.J101204 as tb1_J101204"
        Sql = Sql + ",tb1.J101205 as tb1_J101205"
        Sql = Sql + ",tb1.J101206 as tb1_J101206"
        Sql = Sql + ",tb1.J101207 as tb1_J101207"
        Sql = Sql + ",tb1.J101208 as tb1_J101208"
        Sql = Sql + ",tb1.J101209 as tb1_J101209"
        Sql = Sql + ",tb1.J101301 as tb1_J101301"
        Sql = Sql + ",tb1.J101302 as tb1_J101302"
        Sql = Sql + ",tb1.J101303 as tb1_J101303"
        Sql = Sql + ",tb1.J101304 as tb1_J101304"
        Sql = Sql + ",tb1.J101305 as tb1_J101305"
        Sql = Sql + ",tb1.J101306 as tb1_J101306"
        Sql = Sql + ",tb1.J101307 as tb1_J101307"
        Sql = Sql + ",tb1.J101308 as tb1_J101308"
        Sql = Sql + ",tb1.J101309 as tb1_J101309"
        Sql = Sql + ",tb1.J101401 as tb1_J101401"
        Sql = Sql + ",tb1.J101402 as tb1_J101402"
        Sql = Sql + ",tb1.J101403 as tb1_J101403"
        Sql = Sql + ",tb1.J101404 as tb1_J101404"
        Sql = Sql + ",tb1.J101405 as tb1_J101405"
        Sql = Sql + ",tb1.J101406 as tb1_J101406"
        Sql = Sql + ",tb1.J101407 as tb1_J101407"
        Sql = Sql + ",tb1.J101408 as tb1_J101408"
        Sql = Sql + ",tb1.J101409 as tb1_J101409"
        Sql = Sql + ",tb1.J101501 as tb1_J101501"
        Sql = Sql + ",tb1.J101502 as tb1_J101502"
        Sql = Sql + ",tb1.J101503 as tb1_J101503"
        Sql = Sql + ",tb1.J101504 as tb1_J101504"
        Sql = Sql + ",tb1.J101505 as tb1_J101505"
        Sql = Sql + ",tb1.J101506 as tb1_J101506"
        Sql = Sql + ",tb1.J101507 as tb1_J101507"
        Sql = Sql + ",tb1.J101508 as tb1_J101508"
        Sql = Sql + ",tb1.J101509 as tb1_J101509"
        Sql = Sql + ",tb1.J101601 as tb1_J101601"
        Sql = Sql + ",tb1.J101602 as tb1_J101602"
        Sql = Sql + ",tb1.J101603 as tb1_J101603"
        Sql = Sql + ",tb1.J101604 as tb1_J101604"
        Sql = Sql + ",tb1.J101605 as tb1_J101605"
        Sql = Sql + ",tb1.J101606 as tb1_J101606"
        Sql = Sql + ",tb1.J101607 as tb1_J101607"
        Sql = Sql + ",tb1.J101608 as tb1_J101608"
        Sql = Sql + ",tb1.J101609 as tb1_J101609"
        Sql = Sql + ",tb1.J101701 as tb1_J101701"
        Sql = Sql + ",tb1.J101702 as tb1_J101702"
        Sql = Sql + ",tb1.J101703 as tb1_J101703"
        Sql = Sql + ",tb1.J101704 as tb1_J101704"
        Sql = Sql + ",tb1.J101705 as tb1_J101705"
        Sql = Sql + ",tb1.J101706 as tb1_J101706"
        Sql = Sql + ",tb1.J101707 as tb1_J101707"
        Sql = Sql + ",tb1.J101708 as tb1_J101708"
        Sql = Sql + ",tb1.J101709 as tb1_J101709"
        Sql = Sql + ",tb1.J101801 as tb1_J101801"
        Sql = Sql + ",tb1.J101802 as tb1_J101802"
        Sql = Sql + ",tb1.J101803 as tb1_J101803"
        Sql = Sql + ",tb1.J101804 as tb1_J101804"
        Sql = Sql + ",tb1.J101805 as tb1_J101805"
        Sql = Sql + ",tb1.J101806 as tb1_J101806"
        Sql = Sql + ",tb1.J101807 as tb1_J101807"
        Sql = Sql + ",tb1.J101808 as tb1_J101808"
        Sql = Sql + ",tb1.J101809 as tb1_J101809"
        Sql = Sql + ",tb1.J101001 as tb1_J101001"
        Sql = Sql + ",tb1.J101002 as tb1_J101002"
        Sql = Sql + ",tb1.J101003 as tb1_J101003"
        Sql = Sql + ",tb1.J101004 as tb1_J101004"
        Sql = Sql + ",tb1.J101005 as tb1_J101005"
        Sql = Sql + ",tb1.J101006 as tb1_J101006"
        Sql = Sql + ",tb1.J101007 as tb1_J101007"
        Sql = Sql + ",tb1.J101008 as tb1_J101008"
        Sql = Sql + ",tb1.J101009 as tb1_J101009"
        Sql = Sql + ",tb1.J101901 as tb1_J101901"
        Sql = Sql + ",tb1.J101902 as tb1_J101902"
        Sql = Sql + ",tb1.J101903 as tb1_J101903"
        Sql = Sql + ",tb1.J101904 as tb1_J101904"
        Sql = Sql + ",tb1.J101905 as tb1_J101905"
        Sql = Sql + ",tb1.J101906 as tb1_J101906"
        Sql = Sql + ",tb1.J101907 as tb1_J101907"
        Sql = Sql + ",tb1.J101908 as tb1_J101908"
        Sql = Sql + ",tb1.J101909 as tb1_J101909"
        ' tb2 columns follow the same grouped pattern as tb1, with J2 in place of J1, and are
        ' joined on the same NENDO, TCD and HCD key.
        Sql = Sql + ",tb2.J201101 as tb2_J201101"
        Sql = Sql + ",tb2.J201102 as tb2_J201102"
        Sql = Sql + ",tb2.J201103 as tb2_J201103"
        Sql = Sql + ",tb2.J201104 as tb2_J201104"
        Sql = Sql + ",tb2.J201105 as tb2_J201105"
        Sql = Sql + ",tb2.J201106 as tb2_J201106"
        Sql = Sql + ",tb2.J201107 as tb2_J201107"
        Sql = Sql + ",tb2.J201108 as tb2_J201108"
        Sql = Sql + ",tb2.J201109 as tb2_J201109"
        Sql = Sql + ",tb2.J201201 as tb2_J201201"
        Sql = Sql + ",tb2.J201202 as tb2_J201202"
        Sql = Sql + ",tb2.J201203 as tb2_J201203"
        Sql = Sql + ",tb2.J201204 as tb2_J201204"
        Sql = Sql + ",tb2.J201205 as tb2_J201205"
        Sql = Sql + ",tb2.J201206 as tb2_J201206"
        Sql = Sql + ",tb2.J201207 as tb2_J201207"
        Sql = Sql + ",tb2.J201208 as tb2_J201208"
        Sql = Sql + ",tb2.J201209 as tb2_J201209"
        Sql = Sql + ",tb2.J201301 as tb2_J201301"
        Sql = Sql + ",tb2.J201302 as tb2_J201302"
        Sql = Sql + ",tb2.J201303 as tb2_J201303"
        Sql = Sql + ",tb2.J201304 as tb2_J201304"
        Sql = Sql + ",tb2.J201305 as tb2_J201305"
        Sql = Sql + ",tb2.J201306 as tb2_J201306"
        Sql = Sql + ",tb2.J201307 as tb2_J201307"
        Sql = Sql + ",tb2.J201308 as tb2_J201308"
        Sql = Sql + ",tb2.J201309 as tb2_J201309"
        Sql = Sql + ",tb2.J201401 as tb2_J201401"
        Sql = Sql + ",tb2.J201402 as tb2_J201402"
        Sql = Sql + ",tb2.J201403 as tb2_J201403"
        Sql = Sql + ",tb2.J201404 as tb2_J201404"
        Sql = Sql + ",tb2.J201405 as tb2_J201405"
        Sql = Sql + ",tb2.J201406 as tb2_J201406"
        Sql = Sql + ",tb2.J201407 as tb2_J201407"
        Sql = Sql + ",tb2.J201408 as tb2_J201408"
        Sql = Sql + ",tb2.J201409 as tb2_J201409"
        Sql = Sql + ",tb2.J201501 as tb2_J201501"
        Sql = Sql + ",tb2.J201502 as tb2_J201502"
        Sql = Sql + ",tb2.J201503 as tb2_J201503"
        Sql = Sql + ",tb2.J201504 as tb2_J201504"
        Sql = Sql + ",tb2.J201505 as tb2_J201505"
        Sql = Sql + ",tb2.J201506 as tb2_J201506"
        Sql = Sql + ",tb2.J201507 as tb2_J201507"
        Sql = Sql + ",tb2.J201508 as tb2_J201508"
        Sql = Sql + ",tb2.J201509 as tb2_J201509"
        Sql = Sql + ",tb2.J201601 as tb2_J201601"
        Sql = Sql + ",tb2.J201602 as tb2_J201602"
        Sql = Sql + ",tb2.J201603 as tb2_J201603"
        Sql = Sql + ",tb2.J201604 as tb2_J201604"
        Sql = Sql + ",tb2.J201605 as tb2_J201605"
        Sql = Sql + ",tb2.J201606 as tb2_J201606"
        Sql = Sql + ",tb2.J201607 as tb2_J201607"
        Sql = Sql + ",tb2.J201608 as tb2_J201608"
        Sql = Sql + ",tb2.J201609 as tb2_J201609"
        Sql = Sql + ",tb2.J201701 as tb2_J201701"
        Sql = Sql + ",tb2.J201702 as tb2_J201702"
        Sql = Sql + ",tb2.J201703 as tb2_J201703"
        Sql = Sql + ",tb2.J201704 as tb2_J201704"
        Sql = Sql + ",tb2.J201705 as tb2_J201705"
        Sql = Sql + ",tb2.J201706 as tb2_J201706"
        Sql = Sql + ",tb2.J201707 as tb2_J201707"
        Sql = Sql + ",tb2.J201708 as tb2_J201708"
        Sql = Sql + ",tb2.J201709 as tb2_J201709"
        Sql = Sql + ",tb2.J201801 as tb2_J201801"
        Sql = Sql + ",tb2.J201802 as tb2_J201802"
        Sql = Sql + ",tb2.J201803 as tb2_J201803"
        Sql = Sql + ",tb2.J201804 as tb2_J201804"
        Sql = Sql + ",tb2.J201805 as tb2_J201805"
        Sql = Sql + ",tb2.J201806 as tb2_J201806"
        Sql = Sql + ",tb2.J201807 as tb2_J201807"
        Sql = Sql + ",tb2.J201808 as tb2_J201808"
        Sql = Sql + ",tb2.J201809 as tb2_J201809"
        Sql = Sql + ",tb2.J201001 as tb2_J201001"
        Sql = Sql + ",tb2.J201002 as tb2_J201002"
        Sql = Sql + ",tb2.J201003 as tb2_J201003"
        Sql = Sql + ",tb2.J201004 as tb2_J201004"
        Sql = Sql + ",tb2.J201005 as tb2_J201005"
        Sql = Sql + ",tb2.J201006 as tb2_J201006"
        Sql = Sql + ",tb2.J201007 as tb2_J201007"
        Sql = Sql + ",tb2.J201008 as tb2_J201008"
        Sql = Sql + ",tb2.J201009 as tb2_J201009"
        Sql = Sql + ",tb2.J201901 as tb2_J201901"
        Sql = Sql + ",tb2.J201902 as tb2_J201902"
        Sql = Sql + ",tb2.J201903 as tb2_J201903"
        Sql = Sql + ",tb2.J201904 as tb2_J201904"
        Sql = Sql + ",tb2.J201905 as tb2_J201905"
        Sql = Sql + ",tb2.J201906 as tb2_J201906"
        Sql = Sql + ",tb2.J201907 as tb2_J201907"
        Sql = Sql + ",tb2.J201908 as tb2_J201908"
        Sql = Sql + ",tb2.J201909 as tb2_J201909"
        ' tb3 columns, aliased with the tb3_ prefix and joined on the same three-part key.
        Sql = Sql + ",tb3.J301101 as tb3_J301101"
        Sql = Sql + ",tb3.J301102 as tb3_J301102"
        Sql = Sql + ",tb3.J301103 as tb3_J301103"
        Sql = Sql + ",tb3.J301104 as tb3_J301104"
        Sql = Sql + ",tb3.J301105 as tb3_J301105"
        Sql = Sql + ",tb3.J301106 as tb3_J301106"
        Sql = Sql + ",tb3.J301107 as tb3_J301107"
        Sql = Sql + ",tb3.J301108 as tb3_J301108"
        Sql = Sql + ",tb3.J301109 as tb3_J301109"
        Sql = Sql + ",tb3.J301201 as tb3_J301201"
        Sql = Sql + ",tb3.J301202 as tb3_J301202"
        Sql = Sql + ",tb3.J301203 as tb3_J301203"
        Sql = Sql + ",tb3.J301204 as tb3_J301204"
        Sql = Sql + ",tb3.J301205 as tb3_J301205"
        Sql = Sql + ",tb3.J301206 as tb3_J301206"
        Sql = Sql + ",tb3.J301207 as tb3_J301207"
        Sql = Sql + ",tb3.J301208 as tb3_J301208"
        Sql = Sql + ",tb3.J301209 as tb3_J301209"
        Sql = Sql + ",tb3.J301301 as tb3_J301301"
        Sql = Sql + ",tb3.J301302 as tb3_J301302"
        Sql = Sql + ",tb3.J301303 as tb3_J301303"
        Sql = Sql + ",tb3.J301304 as tb3_J301304"
        Sql = Sql + ",tb3.J301305 as tb3_J301305"
        Sql = Sql + ",tb3.J301306 as tb3_J301306"
        Sql = Sql + ",tb3.J301307 as tb3_J301307"
        Sql = Sql + ",tb3.J301308 as tb3_J301308"
        Sql = Sql + ",tb3.J301309 as tb3_J301309"
        Sql = Sql + ",tb3.J301401 as tb3_J301401"
        Sql = Sql + ",tb3.J301402 as tb3_J301402"
        Sql = Sql + ",tb3.J301403 as tb3_J301403"
        Sql = Sql + ",tb3.J301404 as tb3_J301404"
        Sql = Sql + ",tb3.J301405 as tb3_J301405"
        Sql = Sql + ",tb3.J301406 as tb3_J301406"
        Sql = Sql + ",tb3.J301407 as tb3_J301407"
        Sql = Sql + ",tb3.J301408 as tb3_J301408"
        Sql = Sql + ",tb3.J301409 as tb3_J301409"
        Sql = Sql + ",tb3.J301501 as tb3_J301501"
        Sql = Sql + ",tb3.J301502 as tb3_J301502"
        Sql = Sql + ",tb3.J301503 as tb3_J301503"
        Sql = Sql + ",tb3.J301504 as tb3_J301504"
        Sql = Sql + ",tb3.J301505 as tb3_J301505"
        Sql = Sql + ",tb3.J301506 as tb3_J301506"
        Sql = Sql + ",tb3.J301507 as tb3_J301507"
        Sql = Sql + ",tb3.J301508 as tb3_J301508"
        Sql = Sql + ",tb3.J301509 as tb3_J301509"
        Sql = Sql + ",tb3.J301701 as tb3_J301701"
        Sql = Sql + ",tb3.J301702 as tb3_J301702"
        Sql = Sql + ",tb3.J301703 as tb3_J301703"
        Sql = Sql + ",tb3.J301704 as tb3_J301704"
        Sql = Sql + ",tb3.J301705 as tb3_J301705"
        Sql = Sql + ",tb3.J301706 as tb3_J301706"
        Sql = Sql + ",tb3.J301707 as tb3_J301707"
        Sql = Sql + ",tb3.J301708 as tb3_J301708"
        Sql = Sql + ",tb3.J301709 as tb3_J301709"
        Sql = Sql + ",tb3.J301801 as tb3_J301801"
        Sql = Sql + ",tb3.J301802 as tb3_J301802"
        Sql = Sql + ",tb3.J301803 as tb3_J301803"
        Sql = Sql + ",tb3.J301804 as tb3_J301804"
        Sql = Sql + ",tb3.J301805 as tb3_J301805"
        Sql = Sql + ",tb3.J301806 as tb3_J301806"
        Sql = Sql + ",tb3.J301807 as tb3_J301807"
        Sql = Sql + ",tb3.J301808 as tb3_J301808"
        Sql = Sql + ",tb3.J301809 as tb3_J301809"
        Sql = Sql + ",tb3.J301001 as tb3_J301001"
        Sql = Sql + ",tb3.J301002 as tb3_J301002"
        Sql = Sql + ",tb3.J301003 as tb3_J301003"
        Sql = Sql + ",tb3.J301004 as tb3_J301004"
        Sql = Sql + ",tb3.J301005 as tb3_J301005"
        Sql = Sql + ",tb3.J301006 as tb3_J301006"
        Sql = Sql + ",tb3.J301007 as tb3_J301007"
        Sql = Sql + ",tb3.J301008 as tb3_J301008"
        Sql = Sql + ",tb3.J301009 as tb3_J301009"
        Sql = Sql + ",tb3.J301901 as tb3_J301901"
        Sql = Sql + ",tb3.J301902 as tb3_J301902"
        Sql = Sql + ",tb3.J301903 as tb3_J301903"
        Sql = Sql + ",tb3.J301904 as tb3_J301904"
        Sql = Sql + ",tb3.J301905 as tb3_J301905"
        Sql = Sql + ",tb3.J301906 as tb3_J301906"
        Sql = Sql + ",tb3.J301907 as tb3_J301907"
        Sql = Sql + ",tb3.J301908 as tb3_J301908"
        Sql = Sql + ",tb3.J301909 as tb3_J301909"
        ' tb4 columns, aliased with the tb4_ prefix and joined on the same three-part key.
        Sql = Sql + ",tb4.J401101 as tb4_J401101"
        Sql = Sql + ",tb4.J401102 as tb4_J401102"
        Sql = Sql + ",tb4.J401103 as tb4_J401103"
        Sql = Sql + ",tb4.J401104 as tb4_J401104"
        Sql = Sql + ",tb4.J401105 as tb4_J401105"
        Sql = Sql + ",tb4.J401106 as tb4_J401106"
        Sql = Sql + ",tb4.J401107 as tb4_J401107"
        Sql = Sql + ",tb4.J401108 as tb4_J401108"
        Sql = Sql + ",tb4.J401109 as tb4_J401109"
        Sql = Sql + ",tb4.J401201 as tb4_J401201"
        Sql = Sql + ",tb4.J401202 as tb4_J401202"
        Sql = Sql + ",tb4.J401203 as tb4_J401203"
        Sql = Sql + ",tb4.J401204 as tb4_J401204"
        Sql = Sql + ",tb4.J401205 as tb4_J401205"
        Sql = Sql + ",tb4.J401206 as tb4_J401206"
        Sql = Sql + ",tb4.J401207 as tb4_J401207"
        Sql = Sql + ",tb4.J401208 as tb4_J401208"
        Sql = Sql + ",tb4.J401209 as tb4_J401209"
        Sql = Sql + ",tb4.J401301 as tb4_J401301"
        Sql = Sql + ",tb4.J401302 as tb4_J401302"
        Sql = Sql + ",tb4.J401303 as tb4_J401303"
        Sql = Sql + ",tb4.J401304 as tb4_J401304"
        Sql = Sql + ",tb4.J401305 as tb4_J401305"
        Sql = Sql + ",tb4.J401306 as tb4_J401306"
        Sql = Sql + ",tb4.J401307 as tb4_J401307"
        Sql = Sql + ",tb4.J401308 as tb4_J401308"
        Sql = Sql + ",tb4.J401309 as tb4_J401309"
        Sql = Sql + ",tb4.J401401 as tb4_J401401"
        Sql = Sql + ",tb4.J401402 as tb4_J401402"
        Sql = Sql + ",tb4.J401403 as tb4_J401403"
        Sql = Sql + ",tb4.J401404 as tb4_J401404"
        Sql = Sql + ",tb4.J401405 as tb4_J401405"
        Sql = Sql + ",tb4.J401406 as tb4_J401406"
        Sql = Sql + ",tb4.J401407 as tb4_J401407"
        Sql = Sql + ",tb4.J401408 as tb4_J401408"
        Sql = Sql + ",tb4.J401409 as tb4_J401409"
        Sql = Sql + ",tb4.J401501 as tb4_J401501"
        Sql = Sql + ",tb4.J401502 as tb4_J401502"
        Sql = Sql + ",tb4.J401503 as tb4_J401503"
        Sql = Sql + ",tb4.J401504 as tb4_J401504"
        Sql = Sql + ",tb4.J401505 as tb4_J401505"
        Sql = Sql + ",tb4.J401506 as tb4_J401506"
        Sql = Sql + ",tb4.J401507 as tb4_J401507"
        Sql = Sql + ",tb4.J401508 as tb4_J401508"
        Sql = Sql + ",tb4.J401509 as tb4_J401509"
        Sql = Sql + ",tb4.J401701 as tb4_J401701"
        Sql = Sql + ",tb4.J401702 as tb4_J401702"
        Sql = Sql + ",tb4.J401703 as tb4_J401703"
        Sql = Sql + ",tb4.J401704 as tb4_J401704"
        Sql = Sql + ",tb4.J401705 as tb4_J401705"
        Sql = Sql + ",tb4.J401706 as tb4_J401706"
        Sql = Sql + ",tb4.J401707 as tb4_J401707"
        Sql = Sql + ",tb4.J401708 as tb4_J401708"
        Sql = Sql + ",tb4.J401709 as tb4_J401709"
        Sql = Sql + ",tb4.J401801 as tb4_J401801"
        Sql = Sql + ",tb4.J401802 as tb4_J401802"
        Sql = Sql + ",tb4.J401803 as tb4_J401803"
        Sql = Sql + ",tb4.J401804 as tb4_J401804"
        Sql = Sql + ",tb4.J401805 as tb4_J401805"
        Sql = Sql + ",tb4.J401806 as tb4_J401806"
        Sql = Sql + ",tb4.J401807 as tb4_J401807"
        Sql = Sql + ",tb4.J401808 as tb4_J401808"
        Sql = Sql + ",tb4.J401809 as tb4_J401809"
        Sql = Sql + ",tb4.J401001 as tb4_J401001"
        Sql = Sql + ",tb4.J401002 as tb4_J401002"
        Sql = Sql + ",tb4.J401003 as tb4_J401003"
        Sql = Sql + ",tb4.J401004 as tb4_J401004"
        Sql = Sql + ",tb4.J401005 as tb4_J401005"
        Sql = Sql + ",tb4.J401006 as tb4_J401006"
        Sql = Sql + ",tb4.J401007 as tb4_J401007"
        Sql = Sql + ",tb4.J401008 as tb4_J401008"
        Sql = Sql + ",tb4.J401009 as tb4_J401009"
        Sql = Sql + ",tb4.J401901 as tb4_J401901"
        Sql = Sql + ",tb4.J401902 as tb4_J401902"
        Sql = Sql + ",tb4.J401903 as tb4_J401903"
        Sql = Sql + ",tb4.J401904 as tb4_J401904"
        Sql = Sql + ",tb4.J401905 as tb4_J401905"
        Sql = Sql + ",tb4.J401906 as tb4_J401906"
        Sql = Sql + ",tb4.J401907 as tb4_J401907"
        Sql = Sql + ",tb4.J401908 as tb4_J401908"
        Sql = Sql + ",tb4.J401909 as tb4_J401909"
        ' Each of these scalar subqueries reads one column of JISY08F22D for the current row's
        ' NENDO, TCD and HCD. A missing row yields NULL. More than one matching row makes the
        ' database reject the query, so the key must be unique in that table.
        Sql = Sql + ",(select J1501 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1501"
        Sql = Sql + ",(select J1502 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1502"
        Sql = Sql + ",(select J1503 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1503"
        Sql = Sql + ",(select J1504 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1504"
        Sql = Sql + ",(select J1505 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1505"
        Sql = Sql + ",(select J1506 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1506"
        Sql = Sql + ",(select J1508 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1508"
        Sql = Sql + ",(select J1509 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1509"
        Sql = Sql + ",(select J3501 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3501"
        Sql = Sql + ",(select J3502 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3502"
        Sql = Sql + ",(select J3503 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3503"
        Sql = Sql + ",(select J3504 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3504"
        Sql = Sql + ",(select J3505 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3505"
        Sql = Sql + ",(select J3508 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3508"
        Sql = Sql + ",(select J3509 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3509"
        Sql = Sql + ",(select J0151 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J0151"
        Sql = Sql + ",(select J2501 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2501"
        Sql = Sql + ",(select J2502 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2502"
        Sql = Sql + ",(select J2503 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2503"
        Sql = Sql + ",(select J2504 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2504"
        Sql = Sql + ",(select J2505 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2505"
        Sql = Sql + ",(select J2506 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2506"
        Sql = Sql + ",(select J2508 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2508"
        Sql = Sql + ",(select J2509 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2509"
        Sql = Sql + ",(select J4501 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4501"
        Sql = Sql + ",(select J4502 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4502"
        Sql = Sql + ",(select J4503 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4503"
        Sql = Sql + ",(select J4504 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4504"
        Sql = Sql + ",(select J4505 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4505"
        Sql = Sql + ",(select J4508 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4508"
        Sql = Sql + ",(select J4509 from JISY08F22D where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4509"
        ' Insurer and prefecture names come from left joins, so a row with no master entry still
        ' prints, with these names as NULL.
        Sql = Sql + ", hm1.TNM as hm1_TNM"
        Sql = Sql + ", hm1.HNM as hm1_HNM"
        Sql = Sql + ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when it is greater than zero, otherwise the current one,
        ' padded to three digits with FM so no sign space is added. For example, oldhcd 0 with hcd
        ' 7 gives "007", and oldhcd 12 gives "012".
        Sql = Sql + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' Print flag and check date and time from the 状況F status rows for division 'J'. The time
        ' is formatted as 24-hour HH:MI:SS text.
        Sql = Sql + ", jm1.印刷F as jm1_印刷F"
        Sql = Sql + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql = Sql + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' Era name and era start date for three dates: gm1 for the fiscal-year date, gm2 for the
        ' reference month and gm3 for the computed stuki date.
        Sql = Sql + ", gm1.GENGO as gm1_GENGO"
        Sql = Sql + ", gm1.SDATE as gm1_SDATE"
        Sql = Sql + ", gm2.GENGO as gm2_GENGO"
        Sql = Sql + ", gm2.SDATE as gm2_SDATE"
        Sql = Sql + ", gm3.GENGO as gm3_GENGO"
        Sql = Sql + ", gm3.SDATE as gm3_SDATE"


        Dim zok As DateTime
        ' And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. Those insurer
        ' numbers step the reference month back three months, and every other number steps back
        ' two. For example, a June month gives March for insurer 150 and April for insurer 300.
        ' IIf evaluates both DateAdd calls and returns an Object, so CDate converts the result
        ' back to a date under Option Strict.
        zok = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' The computed date is written into the SQL as a quoted text constant, so every row
        ' carries the same stuki value. Its format is whatever CStr produces in the current
        ' culture.
        Sql = Sql + ",'" & CStr(zok) & "' as stuki"

        ' The inner joins keep a row only when all four JISYFINP tables have a row with the same
        ' NENDO, TCD and HCD.
        Sql = Sql + " from JISYFINP1 as tb1"
        Sql = Sql + " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        Sql = Sql + " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        Sql = Sql + " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' Left joins, so a missing insurer or prefecture master row leaves the name columns NULL
        ' without dropping the data row.
        Sql = Sql + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql = Sql + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical status rows before the join. Only
        ' distinct combinations of flag, date and time can add rows. The DIV='J' condition sits in
        ' the ON clause, so rows from other divisions leave these columns NULL instead of removing
        ' the data row.
        Sql = Sql + " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The GENGO joins do not depend on tb1. Each picks the era whose SDATE to EDATE range
        ' contains the date. Comparing fixed-width yyyyMMdd text orders the same way as comparing
        ' the dates. When more than one era matches, every data row is repeated once per match.
        Sql = Sql + " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql = Sql + " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql = Sql + " left join GENGO as gm3 on gm3.SDATE <= '" & zok.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & zok.ToString("yyyyMMdd") & "'"
        ' Limits the result to one fiscal year and one prefecture. NENDO matches only when its
        ' stored text equals the CStr form of the fiscal-year date. The prefecture number is
        ' inserted as a bare number without quotes.
        Sql = Sql + "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'  and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Sorts by insurer code, so the report lists insurers in code order.
        Sql = Sql + " order by tb1.hcd"
        Sql = Sql + ";"
        ' The function result is returned by assigning to the function's own name.
        Sql_Select_Set = Sql

    End Function

    ''' <summary>
    ''' Writes an alert script straight into the response, so the message shows up in whatever page
    ''' output is sent.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim Msg As String

        ' The language attribute marks the block as JavaScript for the browser.
        Msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and control characters, so the text
        ' cannot end the single-quoted literal early. The "\n" is a literal backslash-n that
        ' JavaScript turns into a line break between the two messages.
        Msg = Msg + "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        Msg = Msg + "<" + "/script>"
        ' Response.Write adds the script to the output rather than replacing it, so it only shows
        ' as an alert when the browser treats the response as HTML.
        Response.Write(Msg)

    End Sub

End Class
