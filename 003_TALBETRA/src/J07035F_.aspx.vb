' Produces a PDF from the local report J07035F印.rdlc for the key values held in the session.
' Page_Load takes the parameter structure from session and redirects to the login page when it is
' missing. It copies the session values into page fields, then calls Sql_Select_Set, which reads
' those fields and builds one SELECT statement as a single string. The result table is bound to
' the report viewer as data source DataSet1, rendered to PDF bytes, written with an
' application/pdf content type, and the response is ended. Errors are shown as a JavaScript alert
' through JMsgBox, and the ODBC connection is opened and closed within the one request.
Imports System.Data
Imports System.Data.SqlClient

''' <summary>
''' ASP.NET creates a new instance of this page for every request, so the fields below hold values
''' only for the duration of one Page_Load and carry nothing from one request to the next.
''' </summary>
Public Class J07035F印
    Inherits System.Web.UI.Page

    'パラメータ用
    Dim guserid As String
    ''' <summary>
    ''' Used in the WHERE clause as the TCD filter for tb1, so it selects which rows appear in the
    ''' report.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Not used as a row filter. Sql_Select_Set reads it only to choose whether stuki lies three or
    ''' two months before gﾈﾝｹﾞﾂ.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Base month for both the stuki offset and the gm2 GENGO lookup.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Held as a Date but used in two ways. The gm1 GENGO join receives it as a fixed yyyyMMdd
    ''' literal. The NENDO filter receives it through an implicit Date-to-String conversion instead.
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


    Dim cm As New ClsCommon

    '初期処理用
    Dim pm As ClsCommon.Param_Struct    'パラメータクラス

    ''' <summary>
    ''' ページロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッションタイムアウト、ログインページからの遷移以外は無効（セキュリティー対策）
        If Session("Param") Is Nothing Then
            'セッションタイムアウト
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            'パラメータの受け取り
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These copies must be made before Sql_Select_Set is called, because that function reads
        ' the page fields rather than pm. Of the values copied here, the query uses
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ.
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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' Maps the application root to its physical folder on the server, and the .rdlc file name
        ' is appended to this path. The report file must therefore sit in the application root,
        ' not beside this page's folder.
        Dim ReportPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' The connection object is created outside the Try so that the Finally block can always
        ' reach it to disconnect.
        Dim odbc As New OdbcDbIf            'DBコネクト
        Dim ds As New DataSet("DataSet1")
        Dim dsrd As New Microsoft.Reporting.WebForms.ReportDataSource()
        Dim strSql As String

        ' The SQL text is built before the connection is opened. A failure while formatting dates
        ' here would occur outside the Try and would not reach JMsgBox.
        strSql = Sql_Select_Set()

        Try
            'コネクト
            odbc.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            'データ取得
            ds = odbc.ExecuteSql3(strSql, -1)

            ' Clears any report definition and data sources already on the viewer. This ensures
            ' that the single data source added below is the only one the report sees.
            ReportViewer1.Reset()
            ' Loads the report definition from disk on every request. The data source name and the
            ' column aliases in the query have to match what this file declares.
            ReportViewer1.LocalReport.ReportPath = ReportPath & "J07035F印.rdlc"

            ' A local report binds data by data set name, so this name must equal the data set
            ' name defined inside J07035F印.rdlc or rendering fails.
            dsrd.Name = "DataSet1"
            ' Only the first table of the DataSet is handed to the report. Sql_Select_Set produces
            ' one SELECT, so that table holds all rows, ordered by tb1.hcd.
            dsrd.Value = ds.Tables(0)

            ' The viewer is never shown on the page. It is used only as a rendering engine, and
            ' its output goes straight to the response as bytes.
            ReportViewer1.LocalReport.DataSources.Add(dsrd)
            ' Render with format "PDF" returns the whole document as a byte array. The Nothing
            ' arguments take the device info and the out values for MIME type, encoding, file
            ' extension, stream ids and warnings, none of which are used here.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Setting the content type before writing makes the browser treat the bytes as a PDF
            ' document instead of as HTML.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)     'PDFを書き込み
            ' Response.End stops the request by raising ThreadAbortException. The first Catch
            ' below swallows it, and the Finally block still runs, so the connection is closed on
            ' this path too.
            Response.End()

            ds.Dispose()
            dsrd = Nothing

        Catch exT As System.Threading.ThreadAbortException
            'Response.End()発行時のエラートラップ.何もしない

        Catch ex As Exception
            ' Any other failure, such as a connection, query or rendering error, is reported by
            ' writing an alert script into the response. The method name and the exception message
            ' are passed as the two lines of that alert.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every exit from the Try, including the abort raised by Response.End. It is
            ' therefore the one place where the connection is released.
            odbc.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the report query as one string in four stages. First it lists the columns of four
    ''' tables joined on NENDO, TCD and HCD. Next come one scalar subquery per extra value from
    ''' JISY08F32A, and then names and status values from left-joined masters. Finally it adds three
    ''' GENGO lookups for three dates. The page fields set in Page_Load supply every value placed in
    ''' the text, so this must be called after they are assigned.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        ' Starts the VB function result as an empty string. Each following line appends to it, and
        ' the final value is returned when the function ends.
        Sql_Select_Set = ""

        ' Each column is aliased with its table prefix, such as tb1_ or tb2_. The report reads
        ' fields by these alias names, so renaming an alias requires the same change to the field
        ' list in the .rdlc.
        Sql_Select_Set += "select "
        ' These are the three key columns shared by all four tables. Only tb1's copies are
        ' selected, because the inner joins make them equal to those of tb2, tb3 and tb4.
        Sql_Select_Set += " tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.NENDO as tb1_NENDO"
        ' tb1 contributes 90 columns in ten groups of nine, J101x01 to J101x09. The groups appear
        ' in the order 1 to 8, then 0, then 9. The order does not affect the report, which binds
        ' by alias.
        Sql_Select_Set += ",tb1.J101101 as tb1_J101101"
        Sql_Select_Set += ",tb1.J101102 as tb1_J101102"
        Sql_Select_Set += ",tb1.J101103 as tb1_J101103"
        Sql_Select_Set += ",tb1.J101104 as tb1_J101104"
        Sql_Select_Set += ",tb1.J101105 as tb1_J101105"
        Sql_Select_Set += ",tb1.J101106 as tb1_J101106"
        Sql_Select_Set += ",tb1.J101107 as tb1_J101107"
        Sql_Select_Set += ",tb1.J101108 as tb1_J101108"
        Sql_Select_Set += ",tb1.J101109 as tb1_J101109"
        Sql_Select_Set += ",tb1.J101201 as tb1_J101201"
        Sql_Select_Set += ",tb1.J101202 as tb1_J101202"
        Sql_Select_Set += ",tb1.J101203 as tb1_J101203"
        Sql_Select_Set += ",tb1.J101204 as tb1_J101204"
        Sql_Select_Set += ",tb1.J101205 as tb1_J101205"
        Sql_Select_Set += ",tb1.J101206 as tb1_J101206"
        Sql_Select_Set += ",tb1.J101207 as tb1_J101207"
        Sql_Select_Set += ",tb1.J101208 as tb1_J101208"
        Sql_Select_Set += ",tb1.J101209 as tb1_J101209"
        Sql_Select_Set += ",tb1.J101301 as tb1_J101301"
        Sql_Select_Set += ",tb1.J101302 as tb1_J101302"
        Sql_Select_Set += ",tb1.J101303 as tb1_J101303"
        Sql_Select_Set += ",tb1.J101304 as tb1_J101304"
        Sql_Select_Set += ",tb1.J101305 as tb1_J101305"
        Sql_Select_Set += ",tb1.J101306 as tb1_J101306"
        Sql_Select_Set += ",tb1.J101307 as tb1_J101307"
        Sql_Select_Set += ",tb1.J101308 as tb1_J101308"
        Sql_Select_Set += ",tb1.J101309 as tb1_J101309"
        Sql_Select_Set += ",tb1.J101401 as tb1_J101401"
        Sql_Select_Set += ",tb1.J101402 as tb1_J101402"
        Sql_Select_Set += ",tb1.J101403 as tb1_J101403"
        Sql_Select_Set += ",tb1.J101404 as tb1_J101404"
        Sql_Select_Set += ",tb1.J101405 as tb1_J101405"
        Sql_Select_Set += ",tb1.J101406 as tb1_J101406"
        Sql_Select_Set += ",tb1.J101407 as tb1_J101407"
        Sql_Select_Set += ",tb1.J101408 as tb1_J101408"
        Sql_Select_Set += ",tb1.J101409 as tb1_J101409"
        Sql_Select_Set += ",tb1.J101501 as tb1_J101501"
        Sql_Select_Set += ",tb1.J101502 as tb1_J101502"
        Sql_Select_Set += ",tb1.J101503 as tb1_J101503"
        Sql_Select_Set += ",tb1.J101504 as tb1_J101504"
        Sql_Select_Set += ",tb1.J101505 as tb1_J101505"
        Sql_Select_Set += ",tb1.J101506 as tb1_J101506"
        Sql_Select_Set += ",tb1.J101507 as tb1_J101507"
        Sql_Select_Set += ",tb1.J101508 as tb1_J101508"
        Sql_Select_Set += ",tb1.J101509 as tb1_J101509"
        Sql_Select_Set += ",tb1.J101601 as tb1_J101601"
        Sql_Select_Set += ",tb1.J101602 as tb1_J101602"
        Sql_Select_Set += ",tb1.J101603 as tb1_J101603"
        Sql_Select_Set += ",tb1.J101604 as tb1_J101604"
        Sql_Select_Set += ",tb1.J101605 as tb1_J101605"
        Sql_Select_Set += ",tb1.J101606 as tb1_J101606"
        Sql_Select_Set += ",tb1.J101607 as tb1_J101607"
        Sql_Select_Set += ",tb1.J101608 as tb1_J101608"
        Sql_Select_Set += ",tb1.J101609 as tb1_J101609"
        Sql_Select_Set += ",tb1.J101701 as tb1_J101701"
        Sql_Select_Set += ",tb1.J101702 as tb1_J101702"
        Sql_Select_Set += ",tb1.J101703 as tb1_J101703"
        Sql_Select_Set += ",tb1.J101704 as tb1_J101704"
        Sql_Select_Set += ",tb1.J101705 as tb1_J101705"
        Sql_Select_Set += ",tb1.J101706 as tb1_J101706"
        Sql_Select_Set += ",tb1.J101707 as tb1_J101707"
        Sql_Select_Set += ",tb1.J101708 as tb1_J101708"
        Sql_Select_Set += ",tb1.J101709 as tb1_J101709"
        Sql_Select_Set += ",tb1.J101801 as tb1_J101801"
        Sql_Select_Set += ",tb1.J101802 as tb1_J101802"
        Sql_Select_Set += ",tb1.J101803 as tb1_J101803"
        Sql_Select_Set += ",tb1.J101804 as tb1_J101804"
        Sql_Select_Set += ",tb1.J101805 as tb1_J101805"
        Sql_Select_Set += ",tb1.J101806 as tb1_J101806"
        Sql_Select_Set += ",tb1.J101807 as tb1_J101807"
        Sql_Select_Set += ",tb1.J101808 as tb1_J101808"
        Sql_Select_Set += ",tb1.J101809 as tb1_J101809"
        ' This is group 0, placed between groups 8 and 9. Keeping the same sequence in every table
        ' makes it easy to compare the lists line by line.
        Sql_Select_Set += ",tb1.J101001 as tb1_J101001"
        Sql_Select_Set += ",tb1.J101002 as tb1_J101002"
        Sql_Select_Set += ",tb1.J101003 as tb1_J101003"
        Sql_Select_Set += ",tb1.J101004 as tb1_J101004"
        Sql_Select_Set += ",tb1.J101005 as tb1_J101005"
        Sql_Select_Set += ",tb1.J101006 as tb1_J101006"
        Sql_Select_Set += ",tb1.J101007 as tb1_J101007"
        Sql_Select_Set += ",tb1.J101008 as tb1_J101008"
        Sql_Select_Set += ",tb1.J101009 as tb1_J101009"
        Sql_Select_Set += ",tb1.J101901 as tb1_J101901"
        Sql_Select_Set += ",tb1.J101902 as tb1_J101902"
        Sql_Select_Set += ",tb1.J101903 as tb1_J101903"
        Sql_Select_Set += ",tb1.J101904 as tb1_J101904"
        Sql_Select_Set += ",tb1.J101905 as tb1_J101905"
        Sql_Select_Set += ",tb1.J101906 as tb1_J101906"
        Sql_Select_Set += ",tb1.J101907 as tb1_J101907"
        Sql_Select_Set += ",tb1.J101908 as tb1_J101908"
        Sql_Select_Set += ",tb1.J101909 as tb1_J101909"
        ' tb2 follows the same ten-group layout as tb1, with names J201x01 to J201x09, giving 90
        ' more columns.
        Sql_Select_Set += ",tb2.J201101 as tb2_J201101"
        Sql_Select_Set += ",tb2.J201102 as tb2_J201102"
        Sql_Select_Set += ",tb2.J201103 as tb2_J201103"
        Sql_Select_Set += ",tb2.J201104 as tb2_J201104"
        Sql_Select_Set += ",tb2.J201105 as tb2_J201105"
        Sql_Select_Set += ",tb2.J201106 as tb2_J201106"
        Sql_Select_Set += ",tb2.J201107 as tb2_J201107"
        Sql_Select_Set += ",tb2.J201108 as tb2_J201108"
        Sql_Select_Set += ",tb2.J201109 as tb2_J201109"
        Sql_Select_Set += ",tb2.J201201 as tb2_J201201"
        Sql_Select_Set += ",tb2.J201202 as tb2_J201202"
        Sql_Select_Set += ",tb2.J201203 as tb2_J201203"
        Sql_Select_Set += ",tb2.J201204 as tb2_J201204"
        Sql_Select_Set += ",tb2.J201205 as tb2_J201205"
        Sql_Select_Set += ",tb2.J201206 as tb2_J201206"
        Sql_Select_Set += ",tb2.J201207 as tb2_J201207"
        Sql_Select_Set += ",tb2.J201208 as tb2_J201208"
        Sql_Select_Set += ",tb2.J201209 as tb2_J201209"
        Sql_Select_Set += ",tb2.J201301 as tb2_J201301"
        Sql_Select_Set += ",tb2.J201302 as tb2_J201302"
        Sql_Select_Set += ",tb2.J201303 as tb2_J201303"
        Sql_Select_Set += ",tb2.J201304 as tb2_J201304"
        Sql_Select_Set += ",tb2.J201305 as tb2_J201305"
        Sql_Select_Set += ",tb2.J201306 as tb2_J201306"
        Sql_Select_Set += ",tb2.J201307 as tb2_J201307"
        Sql_Select_Set += ",tb2.J201308 as tb2_J201308"
        Sql_Select_Set += ",tb2.J201309 as tb2_J201309"
        Sql_Select_Set += ",tb2.J201401 as tb2_J201401"
        Sql_Select_Set += ",tb2.J201402 as tb2_J201402"
        Sql_Select_Set += ",tb2.J201403 as tb2_J201403"
        Sql_Select_Set += ",tb2.J201404 as tb2_J201404"
        Sql_Select_Set += ",tb2.J201405 as tb2_J201405"
        Sql_Select_Set += ",tb2.J201406 as tb2_J201406"
        Sql_Select_Set += ",tb2.J201407 as tb2_J201407"
        Sql_Select_Set += ",tb2.J201408 as tb2_J201408"
        Sql_Select_Set += ",tb2.J201409 as tb2_J201409"
        Sql_Select_Set += ",tb2.J201501 as tb2_J201501"
        Sql_Select_Set += ",tb2.J201502 as tb2_J201502"
        Sql_Select_Set += ",tb2.J201503 as tb2_J201503"
        Sql_Select_Set += ",tb2.J201504 as tb2_J201504"
        Sql_Select_Set += ",tb2.J201505 as tb2_J201505"
        Sql_Select_Set += ",tb2.J201506 as tb2_J201506"
        Sql_Select_Set += ",tb2.J201507 as tb2_J201507"
        Sql_Select_Set += ",tb2.J201508 as tb2_J201508"
        Sql_Select_Set += ",tb2.J201509 as tb2_J201509"
        Sql_Select_Set += ",tb2.J201601 as tb2_J201601"
        Sql_Select_Set += ",tb2.J201602 as tb2_J201602"
        Sql_Select_Set += ",tb2.J201603 as tb2_J201603"
        Sql_Select_Set += ",tb2.J201604 as tb2_J201604"
        Sql_Select_Set += ",tb2.J201605 as tb2_J201605"
        Sql_Select_Set += ",tb2.J201606 as tb2_J201606"
        Sql_Select_Set += ",tb2.J201607 as tb2_J201607"
        Sql_Select_Set += ",tb2.J201608 as tb2_J201608"
        Sql_Select_Set += ",tb2.J201609 as tb2_J201609"
        Sql_Select_Set += ",tb2.J201701 as tb2_J201701"
        Sql_Select_Set += ",tb2.J201702 as tb2_J201702"
        Sql_Select_Set += ",tb2.J201703 as tb2_J201703"
        Sql_Select_Set += ",tb2.J201704 as tb2_J201704"
        Sql_Select_Set += ",tb2.J201705 as tb2_J201705"
        Sql_Select_Set += ",tb2.J201706 as tb2_J201706"
        Sql_Select_Set += ",tb2.J201707 as tb2_J201707"
        Sql_Select_Set += ",tb2.J201708 as tb2_J201708"
        Sql_Select_Set += ",tb2.J201709 as tb2_J201709"
        Sql_Select_Set += ",tb2.J201801 as tb2_J201801"
        Sql_Select_Set += ",tb2.J201802 as tb2_J201802"
        Sql_Select_Set += ",tb2.J201803 as tb2_J201803"
        Sql_Select_Set += ",tb2.J201804 as tb2_J201804"
        Sql_Select_Set += ",tb2.J201805 as tb2_J201805"
        Sql_Select_Set += ",tb2.J201806 as tb2_J201806"
        Sql_Select_Set += ",tb2.J201807 as tb2_J201807"
        Sql_Select_Set += ",tb2.J201808 as tb2_J201808"
        Sql_Select_Set += ",tb2.J201809 as tb2_J201809"
        Sql_Select_Set += ",tb2.J201001 as tb2_J201001"
        Sql_Select_Set += ",tb2.J201002 as tb2_J201002"
        Sql_Select_Set += ",tb2.J201003 as tb2_J201003"
        Sql_Select_Set += ",tb2.J201004 as tb2_J201004"
        Sql_Select_Set += ",tb2.J201005 as tb2_J201005"
        Sql_Select_Set += ",tb2.J201006 as tb2_J201006"
        Sql_Select_Set += ",tb2.J201007 as tb2_J201007"
        Sql_Select_Set += ",tb2.J201008 as tb2_J201008"
        Sql_Select_Set += ",tb2.J201009 as tb2_J201009"
        Sql_Select_Set += ",tb2.J201901 as tb2_J201901"
        Sql_Select_Set += ",tb2.J201902 as tb2_J201902"
        Sql_Select_Set += ",tb2.J201903 as tb2_J201903"
        Sql_Select_Set += ",tb2.J201904 as tb2_J201904"
        Sql_Select_Set += ",tb2.J201905 as tb2_J201905"
        Sql_Select_Set += ",tb2.J201906 as tb2_J201906"
        Sql_Select_Set += ",tb2.J201907 as tb2_J201907"
        Sql_Select_Set += ",tb2.J201908 as tb2_J201908"
        Sql_Select_Set += ",tb2.J201909 as tb2_J201909"
        ' tb3 has nine groups of nine, 81 columns: groups 1 to 5, 7, 8, 0 and 9. No J3016xx
        ' columns are selected, so the report has no tb3_J3016xx fields.
        Sql_Select_Set += ",tb3.J301101 as tb3_J301101"
        Sql_Select_Set += ",tb3.J301102 as tb3_J301102"
        Sql_Select_Set += ",tb3.J301103 as tb3_J301103"
        Sql_Select_Set += ",tb3.J301104 as tb3_J301104"
        Sql_Select_Set += ",tb3.J301105 as tb3_J301105"
        Sql_Select_Set += ",tb3.J301106 as tb3_J301106"
        Sql_Select_Set += ",tb3.J301107 as tb3_J301107"
        Sql_Select_Set += ",tb3.J301108 as tb3_J301108"
        Sql_Select_Set += ",tb3.J301109 as tb3_J301109"
        Sql_Select_Set += ",tb3.J301201 as tb3_J301201"
        Sql_Select_Set += ",tb3.J301202 as tb3_J301202"
        Sql_Select_Set += ",tb3.J301203 as tb3_J301203"
        Sql_Select_Set += ",tb3.J301204 as tb3_J301204"
        Sql_Select_Set += ",tb3.J301205 as tb3_J301205"
        Sql_Select_Set += ",tb3.J301206 as tb3_J301206"
        Sql_Select_Set += ",tb3.J301207 as tb3_J301207"
        Sql_Select_Set += ",tb3.J301208 as tb3_J301208"
        Sql_Select_Set += ",tb3.J301209 as tb3_J301209"
        Sql_Select_Set += ",tb3.J301301 as tb3_J301301"
        Sql_Select_Set += ",tb3.J301302 as tb3_J301302"
        Sql_Select_Set += ",tb3.J301303 as tb3_J301303"
        Sql_Select_Set += ",tb3.J301304 as tb3_J301304"
        Sql_Select_Set += ",tb3.J301305 as tb3_J301305"
        Sql_Select_Set += ",tb3.J301306 as tb3_J301306"
        Sql_Select_Set += ",tb3.J301307 as tb3_J301307"
        Sql_Select_Set += ",tb3.J301308 as tb3_J301308"
        Sql_Select_Set += ",tb3.J301309 as tb3_J301309"
        Sql_Select_Set += ",tb3.J301401 as tb3_J301401"
        Sql_Select_Set += ",tb3.J301402 as tb3_J301402"
        Sql_Select_Set += ",tb3.J301403 as tb3_J301403"
        Sql_Select_Set += ",tb3.J301404 as tb3_J301404"
        Sql_Select_Set += ",tb3.J301405 as tb3_J301405"
        Sql_Select_Set += ",tb3.J301406 as tb3_J301406"
        Sql_Select_Set += ",tb3.J301407 as tb3_J301407"
        Sql_Select_Set += ",tb3.J301408 as tb3_J301408"
        Sql_Select_Set += ",tb3.J301409 as tb3_J301409"
        Sql_Select_Set += ",tb3.J301501 as tb3_J301501"
        Sql_Select_Set += ",tb3.J301502 as tb3_J301502"
        Sql_Select_Set += ",tb3.J301503 as tb3_J301503"
        Sql_Select_Set += ",tb3.J301504 as tb3_J301504"
        Sql_Select_Set += ",tb3.J301505 as tb3_J301505"
        Sql_Select_Set += ",tb3.J301506 as tb3_J301506"
        Sql_Select_Set += ",tb3.J301507 as tb3_J301507"
        Sql_Select_Set += ",tb3.J301508 as tb3_J301508"
        Sql_Select_Set += ",tb3.J301509 as tb3_J301509"
        Sql_Select_Set += ",tb3.J301701 as tb3_J301701"
        Sql_Select_Set += ",tb3.J301702 as tb3_J301702"
        Sql_Select_Set += ",tb3.J301703 as tb3_J301703"
        Sql_Select_Set += ",tb3.J301704 as tb3_J301704"
        Sql_Select_Set += ",tb3.J301705 as tb3_J301705"
        Sql_Select_Set += ",tb3.J301706 as tb3_J301706"
        Sql_Select_Set += ",tb3.J301707 as tb3_J301707"
        Sql_Select_Set += ",tb3.J301708 as tb3_J301708"
        Sql_Select_Set += ",tb3.J301709 as tb3_J301709"
        Sql_Select_Set += ",tb3.J301801 as tb3_J301801"
        Sql_Select_Set += ",tb3.J301802 as tb3_J301802"
        Sql_Select_Set += ",tb3.J301803 as tb3_J301803"
        Sql_Select_Set += ",tb3.J301804 as tb3_J301804"
        Sql_Select_Set += ",tb3.J301805 as tb3_J301805"
        Sql_Select_Set += ",tb3.J301806 as tb3_J301806"
        Sql_Select_Set += ",tb3.J301807 as tb3_J301807"
        Sql_Select_Set += ",tb3.J301808 as tb3_J301808"
        Sql_Select_Set += ",tb3.J301809 as tb3_J301809"
        Sql_Select_Set += ",tb3.J301001 as tb3_J301001"
        Sql_Select_Set += ",tb3.J301002 as tb3_J301002"
        Sql_Select_Set += ",tb3.J301003 as tb3_J301003"
        Sql_Select_Set += ",tb3.J301004 as tb3_J301004"
        Sql_Select_Set += ",tb3.J301005 as tb3_J301005"
        Sql_Select_Set += ",tb3.J301006 as tb3_J301006"
        Sql_Select_Set += ",tb3.J301007 as tb3_J301007"
        Sql_Select_Set += ",tb3.J301008 as tb3_J301008"
        Sql_Select_Set += ",tb3.J301009 as tb3_J301009"
        Sql_Select_Set += ",tb3.J301901 as tb3_J301901"
        Sql_Select_Set += ",tb3.J301902 as tb3_J301902"
        Sql_Select_Set += ",tb3.J301903 as tb3_J301903"
        Sql_Select_Set += ",tb3.J301904 as tb3_J301904"
        Sql_Select_Set += ",tb3.J301905 as tb3_J301905"
        Sql_Select_Set += ",tb3.J301906 as tb3_J301906"
        Sql_Select_Set += ",tb3.J301907 as tb3_J301907"
        Sql_Select_Set += ",tb3.J301908 as tb3_J301908"
        Sql_Select_Set += ",tb3.J301909 as tb3_J301909"
        ' tb4 mirrors tb3, with 81 columns and no 6xx group. Any report field named tb4_J4016xx
        ' would have no matching column.
        Sql_Select_Set += ",tb4.J401101 as tb4_J401101"
        Sql_Select_Set += ",tb4.J401102 as tb4_J401102"
        Sql_Select_Set += ",tb4.J401103 as tb4_J401103"
        Sql_Select_Set += ",tb4.J401104 as tb4_J401104"
        Sql_Select_Set += ",tb4.J401105 as tb4_J401105"
        Sql_Select_Set += ",tb4.J401106 as tb4_J401106"
        Sql_Select_Set += ",tb4.J401107 as tb4_J401107"
        Sql_Select_Set += ",tb4.J401108 as tb4_J401108"
        Sql_Select_Set += ",tb4.J401109 as tb4_J401109"
        Sql_Select_Set += ",tb4.J401201 as tb4_J401201"
        Sql_Select_Set += ",tb4.J401202 as tb4_J401202"
        Sql_Select_Set += ",tb4.J401203 as tb4_J401203"
        Sql_Select_Set += ",tb4.J401204 as tb4_J401204"
        Sql_Select_Set += ",tb4.J401205 as tb4_J401205"
        Sql_Select_Set += ",tb4.J401206 as tb4_J401206"
        Sql_Select_Set += ",tb4.J401207 as tb4_J401207"
        Sql_Select_Set += ",tb4.J401208 as tb4_J401208"
        Sql_Select_Set += ",tb4.J401209 as tb4_J401209"
        Sql_Select_Set += ",tb4.J401301 as tb4_J401301"
        Sql_Select_Set += ",tb4.J401302 as tb4_J401302"
        Sql_Select_Set += ",tb4.J401303 as tb4_J401303"
        Sql_Select_Set += ",tb4.J401304 as tb4_J401304"
        Sql_Select_Set += ",tb4.J401305 as tb4_J401305"
        Sql_Select_Set += ",tb4.J401306 as tb4_J401306"
        Sql_Select_Set += ",tb4.J401307 as tb4_J401307"
        Sql_Select_Set += ",tb4.J401308 as tb4_J401308"
        Sql_Select_Set += ",tb4.J401309 as tb4_J401309"
        Sql_Select_Set += ",tb4.J401401 as tb4_J401401"
        Sql_Select_Set += ",tb4.J401402 as tb4_J401402"
        Sql_Select_Set += ",tb4.J401403 as tb4_J401403"
        Sql_Select_Set += ",tb4.J401404 as tb4_J401404"
        Sql_Select_Set += ",tb4.J401405 as tb4_J401405"
        Sql_Select_Set += ",tb4.J401406 as tb4_J401406"
        Sql_Select_Set += ",tb4.J401407 as tb4_J401407"
        Sql_Select_Set += ",tb4.J401408 as tb4_J401408"
        Sql_Select_Set += ",tb4.J401409 as tb4_J401409"
        Sql_Select_Set += ",tb4.J401501 as tb4_J401501"
        Sql_Select_Set += ",tb4.J401502 as tb4_J401502"
        Sql_Select_Set += ",tb4.J401503 as tb4_J401503"
        Sql_Select_Set += ",tb4.J401504 as tb4_J401504"
        Sql_Select_Set += ",tb4.J401505 as tb4_J401505"
        Sql_Select_Set += ",tb4.J401506 as tb4_J401506"
        Sql_Select_Set += ",tb4.J401507 as tb4_J401507"
        Sql_Select_Set += ",tb4.J401508 as tb4_J401508"
        Sql_Select_Set += ",tb4.J401509 as tb4_J401509"
        Sql_Select_Set += ",tb4.J401701 as tb4_J401701"
        Sql_Select_Set += ",tb4.J401702 as tb4_J401702"
        Sql_Select_Set += ",tb4.J401703 as tb4_J401703"
        Sql_Select_Set += ",tb4.J401704 as tb4_J401704"
        Sql_Select_Set += ",tb4.J401705 as tb4_J401705"
        Sql_Select_Set += ",tb4.J401706 as tb4_J401706"
        Sql_Select_Set += ",tb4.J401707 as tb4_J401707"
        Sql_Select_Set += ",tb4.J401708 as tb4_J401708"
        Sql_Select_Set += ",tb4.J401709 as tb4_J401709"
        Sql_Select_Set += ",tb4.J401801 as tb4_J401801"
        Sql_Select_Set += ",tb4.J401802 as tb4_J401802"
        Sql_Select_Set += ",tb4.J401803 as tb4_J401803"
        Sql_Select_Set += ",tb4.J401804 as tb4_J401804"
        Sql_Select_Set += ",tb4.J401805 as tb4_J401805"
        Sql_Select_Set += ",tb4.J401806 as tb4_J401806"
        Sql_Select_Set += ",tb4.J401807 as tb4_J401807"
        Sql_Select_Set += ",tb4.J401808 as tb4_J401808"
        Sql_Select_Set += ",tb4.J401809 as tb4_J401809"
        Sql_Select_Set += ",tb4.J401001 as tb4_J401001"
        Sql_Select_Set += ",tb4.J401002 as tb4_J401002"
        Sql_Select_Set += ",tb4.J401003 as tb4_J401003"
        Sql_Select_Set += ",tb4.J401004 as tb4_J401004"
        Sql_Select_Set += ",tb4.J401005 as tb4_J401005"
        Sql_Select_Set += ",tb4.J401006 as tb4_J401006"
        Sql_Select_Set += ",tb4.J401007 as tb4_J401007"
        Sql_Select_Set += ",tb4.J401008 as tb4_J401008"
        Sql_Select_Set += ",tb4.J401009 as tb4_J401009"
        Sql_Select_Set += ",tb4.J401901 as tb4_J401901"
        Sql_Select_Set += ",tb4.J401902 as tb4_J401902"
        Sql_Select_Set += ",tb4.J401903 as tb4_J401903"
        Sql_Select_Set += ",tb4.J401904 as tb4_J401904"
        Sql_Select_Set += ",tb4.J401905 as tb4_J401905"
        Sql_Select_Set += ",tb4.J401906 as tb4_J401906"
        Sql_Select_Set += ",tb4.J401907 as tb4_J401907"
        Sql_Select_Set += ",tb4.J401908 as tb4_J401908"
        Sql_Select_Set += ",tb4.J401909 as tb4_J401909"
        ' Each of these scalar subqueries reads one column of JISY08F32A for the same NENDO, TCD
        ' and HCD as the current tb1 row. When no such row exists, the subquery yields NULL, so
        ' the tb1 row is still returned. By standard SQL rules, more than one matching row makes
        ' the subquery raise an error.
        Sql_Select_Set += ",(select J1501 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J1501"
        Sql_Select_Set += ",(select J1502 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J1502"
        Sql_Select_Set += ",(select J1503 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J1503"
        Sql_Select_Set += ",(select J1504 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J1504"
        Sql_Select_Set += ",(select J1505 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J1505"
        Sql_Select_Set += ",(select J1506 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J1506"
        ' In every block of these subqueries, suffix 07 is skipped. Each block selects 01 to 06,
        ' then 08 and 09, so no J?507 column reaches the report.
        Sql_Select_Set += ",(select J1508 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J1508"
        Sql_Select_Set += ",(select J1509 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J1509"
        ' The subquery blocks run in the order J15, J35, J25, J45. Every block uses the same
        ' correlation on tb1's key, so the order only affects column position, not the values.
        Sql_Select_Set += ",(select J3501 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J3501"
        Sql_Select_Set += ",(select J3502 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J3502"
        Sql_Select_Set += ",(select J3503 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J3503"
        Sql_Select_Set += ",(select J3504 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J3504"
        Sql_Select_Set += ",(select J3505 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J3505"
        Sql_Select_Set += ",(select J3508 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J3508"
        Sql_Select_Set += ",(select J3509 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J3509"
        Sql_Select_Set += ",(select J2501 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J2501"
        Sql_Select_Set += ",(select J2502 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J2502"
        Sql_Select_Set += ",(select J2503 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J2503"
        Sql_Select_Set += ",(select J2504 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J2504"
        Sql_Select_Set += ",(select J2505 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J2505"
        Sql_Select_Set += ",(select J2506 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J2506"
        Sql_Select_Set += ",(select J2508 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J2508"
        Sql_Select_Set += ",(select J2509 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J2509"
        Sql_Select_Set += ",(select J4501 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J4501"
        Sql_Select_Set += ",(select J4502 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J4502"
        Sql_Select_Set += ",(select J4503 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J4503"
        Sql_Select_Set += ",(select J4504 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J4504"
        Sql_Select_Set += ",(select J4505 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J4505"
        Sql_Select_Set += ",(select J4508 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J4508"
        Sql_Select_Set += ",(select J4509 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J4509"
        ' This is the last value taken from JISY08F32A, correlated on the same key as the others.
        ' It is aliased without a table prefix, like the subquery columns above.
        Sql_Select_Set += ",(select J0151 from JISY08F32A where " _
                        + " NENDO=tb1.NENDO " _
                        + " and " _
                        + " TCD=tb1.TCD " _
                        + " and " _
                        + " HCD=tb1.HCD" _
                        + ") as J0151"

        ' hm1 and tm1 are left joins. A tb1 row without a master entry is still returned, and
        ' these name columns come back NULL.
        Sql_Select_Set += ", hm1.TNM as hm1_TNM"
        Sql_Select_Set += ", hm1.HNM as hm1_HNM"
        ' tm1 is joined on TCD alone, so it supplies the same name for every row of the selected
        ' TCD.
        Sql_Select_Set += ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive and hcd otherwise, zero-padded to three digits with the
        ' FM000 format. For example, oldhcd 0 and hcd 7 give '007', while oldhcd 12 gives '012'.
        ' If hm1 has no row, oldhcd is NULL, so the hcd branch is taken, and that is NULL too.
        Sql_Select_Set += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' These columns come from the grouped 状況F rows whose DIV is 'J'. With no such row, all
        ' three columns are NULL.
        Sql_Select_Set += ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time of day is passed on, formatted as HH24:MI:SS text, so the report receives
        ' a string rather than a time value.
        Sql_Select_Set += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' Three GENGO lookups, one for each date. gm1 uses gﾈﾝﾄﾞ, gm2 uses gﾈﾝｹﾞﾂ, and gm3 uses
        ' the computed wstuki. For each, GENGO and SDATE come from the row whose SDATE to EDATE
        ' range covers that date.
        Sql_Select_Set += ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set += ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set += ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set += ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set += ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set += ", gm3.SDATE as gm3_SDATE"

        ' VB evaluates And before Or, so the test reads (1 to 299) Or 0 Or 999. Those numbers step
        ' back three months from gﾈﾝｹﾞﾂ, and every other number steps back two. For example, with
        ' gﾈﾝｹﾞﾂ in month 5, number 150 gives month 2 and number 300 gives month 3. A month 1
        ' value minus three lands in month 10 of the previous year. IIf computes both DateAdd
        ' results before choosing one.
        Dim wstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' wstuki is sent to the database as a quoted literal column, stuki, so every row carries
        ' the same value. The text comes from VB's implicit Date-to-String conversion, which
        ' follows the current culture, not the fixed yyyyMMdd format used for gm3 below.
        Sql_Select_Set += ",'" + wstuki + "' as stuki"

        ' Inner joins keep a key only when JISYFINP1 to JISYFINP4 all have a row for the same
        ' NENDO, TCD and HCD. A key missing from any one of them drops out of the report.
        Sql_Select_Set += " from JISYFINP1 as tb1"
        Sql_Select_Set += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        Sql_Select_Set += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        Sql_Select_Set += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"


        ' Matched on both TCD and HCD, so each tb1 row picks up its own master entry.
        Sql_Select_Set += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " _
                        + " hm1.HCD = tb1.HCD"

        ' Joined on TCD only, so every row of the report gets the name for the selected TCD.
        Sql_Select_Set += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on all seven columns reduces 状況F to its distinct combinations. The join then
        ' keeps only those with DIV 'J'. If several distinct combinations exist for one key, the
        ' tb1 row appears once for each of them.
        Sql_Select_Set += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and " _
                        + "jm1.DIV='J'"

        ' None of the GENGO joins refer to tb1. Each adds the GENGO row whose range covers the
        ' date, given as an 8-digit yyyyMMdd literal. If no row covers it, the columns are NULL.
        ' If ranges overlap, every report row is repeated once per matching GENGO row.
        Sql_Select_Set += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND " _
                        + "gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"

        ' Same range lookup as gm1, but for the month value gﾈﾝｹﾞﾂ.
        Sql_Select_Set += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND " _
                        + "gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"

        ' Same range lookup for the computed wstuki. Near a range boundary, gm3 can therefore
        ' differ from gm2 even though both derive from gﾈﾝｹﾞﾂ.
        Sql_Select_Set += " left join GENGO as gm3 on gm3.SDATE <= '" + wstuki.ToString("yyyyMMdd") + "' AND " _
                        + "gm3.EDATE >= '" + wstuki.ToString("yyyyMMdd") + "'"

        ' Rows are limited to one NENDO and one TCD. gﾈﾝﾄﾞ is joined to the string through
        ' implicit Date-to-String conversion inside quotes, while TCD is appended as a bare
        ' integer. All HCD values for that TCD are returned, not only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        Sql_Select_Set += "  where tb1.NENDO =  '" + gﾈﾝﾄﾞ + "'" _
                       + "  and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Sorts by tb1's hcd, not by the displayed hm1_hcd. Rows whose oldhcd is shown keep their
        ' position by hcd.
        Sql_Select_Set += " order by tb1.hcd"

        ' The trailing semicolon ends the single statement sent to ExecuteSql3 in Page_Load.
        Sql_Select_Set += ";"

    End Function
    ''' <summary>
    ''' Both texts are placed inside a single-quoted JavaScript string, separated by a \n escape
    ''' that the browser shows as a line break. Both are JavaScript-encoded, so a quote or raw line
    ''' break in them cannot stop the script.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim wMsg As String = "<script language=javascript>"
        wMsg += "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        wMsg += "<" + "/script>"
        ' Writes the script into the page output. When called from Page_Load's Catch, it follows
        ' whatever the response already holds, and the content type has not been set to PDF on
        ' that path.
        Response.Write(wMsg)
    End Sub

End Class
