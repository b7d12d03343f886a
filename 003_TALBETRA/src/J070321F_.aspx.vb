''' <summary>
''' Builds one large SELECT from the user's current selection, runs it over ODBC, binds the result
''' to a local RDLC report and sends the report back as a PDF rather than as an HTML page. Page_Load
''' copies the Param_Struct kept in Session into the class fields, and Sql_Select_Set then reads
''' those fields, so the copy has to happen before the SQL is built. The query joins four JISYFINP
''' tables on NENDO, TCD and HCD and adds master, status and era lookups. It also appends literal
''' columns for era labels and a form title chosen from gskbn1. Errors other than the abort raised
''' by Response.End are shown as a browser alert through JMsgBox, and the ODBC connection is closed
''' in Finally.
''' </summary>
Public Class J070321F印
    Inherits System.Web.UI.Page

    ' ************************************************
    ' &問い合わせ画面
    ' ************************************************
    ' << クラス定義 >>
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    ''' <summary>
    ''' The fields below are per-request copies of members of pm, refreshed at the top of each
    ''' Page_Load. Sql_Select_Set reads them directly instead of taking parameters, so it gives
    ''' correct SQL only after Page_Load has filled them.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' Formatted with "d2" in gchkkey and compared as a number against tb1.TCD in the WHERE clause.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Decides how far stuki steps back from gﾈﾝｹﾞﾂ in Sql_Select_Set. Values 1 to 299, 0 and 999
    ''' step back three months, and any other value steps back two.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Read for its year and month in gchkkey. It is also the date that selects the gm2 era row and
    ''' the base from which stuki is derived.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Supplies the year in gchkkey, the NENDO value in the WHERE clause, the date that selects the
    ''' gm1 era row and the base year for the eleven Wareki label columns.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    ''' <summary>
    ''' Interpolated into the KBN filter of every header subquery on JISY08KF732, and matched by the
    ''' Select Case that picks the 様式名 and 対象年度 text.
    ''' </summary>
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' Concatenation of fixed-width pieces built in Page_Load.
    ''' </summary>
    Private gchkkey As String
    ''' <summary>
    ''' VB array bounds are inclusive, so this declares nine elements, indexed 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String
    ''' <summary>
    ''' Supplies GetWareki, which Sql_Select_Set calls eleven times to produce the era label
    ''' columns.
    ''' </summary>
    Dim cm As New ClsCommon

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing "Param" entry means no selection is available for this request.
        If Session("Param") Is Nothing Then
            ' Response.Redirect with a single argument ends the request by raising
            ' ThreadAbortException. This statement sits outside the Try block, so nothing after it
            ' runs and the exception is not swallowed here.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The struct held in Session carries every value this page needs. Everything below
            ' depends on this cast succeeding.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' These copies must all be made before Sql_Select_Set is called at the Dim strSQL line,
        ' because that function reads the fields rather than pm.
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

        ' Packs the selection into one fixed-width key. Example: gﾈﾝﾄﾞ in 2023, gﾈﾝｹﾞﾂ of March
        ' 2024, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 5, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 7 and gdiv 1 give "2023" & "202403" & "05" & "007"
        ' & "01", which is "20232024030500701".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The physical folder of the application root. The .rdlc file is looked up directly under
        ' it.
        Dim PhysicsPath As String = Server.MapPath(Request.ApplicationPath & "/")
        ' A new ODBC wrapper is created for each request. It is opened inside Try so that the
        ' Finally block can close it.
        Dim oﾃﾞｰﾀﾍﾞｰｽ As OdbcDbIf = New OdbcDbIf
        ' This empty DataSet is replaced by the one ExecuteSql3 returns.
        Dim ds1 As New DataSet("DataSet1")
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource
        ' The SQL is assembled before Try. An exception while building it, for example from
        ' GetWareki, therefore skips both the alert and Disconnect; no connection has been opened
        ' at that point.
        Dim strSQL As String = Sql_Select_Set()
        Try
            ' Opening the connection inside Try means Disconnect in Finally also runs when the
            ' query or the rendering fails.
            oﾃﾞｰﾀﾍﾞｰｽ.Connect("kokuho", "kokuho", "<db-password>", -1)

            ' The report is bound only to the first table of the returned DataSet.
            ds1 = oﾃﾞｰﾀﾍﾞｰｽ.ExecuteSql3(strSQL, -1)

            ' Reset clears any report definition and data sources the viewer already holds, so the
            ' path and the single data source set below are the only ones in use.
            ReportViewer1.Reset()
            ' The report file name matches the class name and must be present in the application
            ' root, or LocalReport will fail when Render is called.
            ReportViewer1.LocalReport.ReportPath = PhysicsPath & "J070321F印.rdlc"
            rds.Name = "DataSet1"            'DataSource.xsdのDataTable1の名前（DataSet1.xsd の Name）
            ' Each column alias built in Sql_Select_Set becomes a column name in this DataTable.
            ' Renaming an alias changes the name the report sees.
            rds.Value = ds1.Tables(0)
            ' The data source must be added after Reset; adding it before would be cleared.
            ReportViewer1.LocalReport.DataSources.Add(rds)


            '帳票出力
            Dim bytRrportData() As Byte = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The output replaces the page's HTML: the browser receives raw PDF bytes with this
            ' content type.
            Response.ContentType = "Application/pdf"
            ' Writes the whole rendered PDF, which is held in memory as one byte array, into the
            ' response.
            Response.BinaryWrite(bytRrportData)
            ' Response.End flushes the output and raises ThreadAbortException. The first Catch
            ' absorbs that exception, so it does not reach the general handler that shows an
            ' alert.
            Response.End()

            ds1.Dispose()
            rds = Nothing
        Catch ex As System.Threading.ThreadAbortException
            '2015/09/18 Endメソッドにより発生する例外に対する処理を追加
        Catch ex As Exception
            ' Any other failure is reported as a script alert written into the response, labelled
            ' with the method name and carrying the exception message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, on failure and on the abort raised by Response.End, so the
            ' connection is always released.
            oﾃﾞｰﾀﾍﾞｰｽ.Disconnect()
        End Try
    End Sub

    '------------------------------------------------------------------------------
    '  引渡されたｸｴﾘｰ文字列に対するDataSetを取得する 
    '------------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String
        ' In VB the function name also acts as its result variable. The SQL is built by appending
        ' to it step by step and then returned.
        Sql_Select_Set = ""

        'データの取得
        Sql_Select_Set = "select "
        ' The tb1 columns come in nine-item blocks (1101–1109 through 1801–1809, then 1001–1009
        ' and 1901–1909), 90 in all, plus TCD, HCD and NENDO. Each is aliased with a tb1_ prefix
        ' so that the flat result table keeps each table's columns apart.
        Sql_Select_Set = Sql_Select_Set & " tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101101 as tb1_J101101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101102 as tb1_J101102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101103 as tb1_J101103"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101104 as tb1_J101104"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101105 as tb1_J101105"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101106 as tb1_J101106"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101107 as tb1_J101107"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101108 as tb1_J101108"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101109 as tb1_J101109"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101201 as tb1_J101201"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101202 as tb1_J101202"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101203 as tb1_J101203"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101204 as tb1_J101204"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101205 as tb1_J101205"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101206 as tb1_J101206"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101207 as tb1_J101207"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101208 as tb1_J101208"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101209 as tb1_J101209"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101301 as tb1_J101301"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101302 as tb1_J101302"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101303 as tb1_J101303"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101304 as tb1_J101304"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101305 as tb1_J101305"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101306 as tb1_J101306"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101307 as tb1_J101307"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101308 as tb1_J101308"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101309 as tb1_J101309"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101401 as tb1_J101401"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101402 as tb1_J101402"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101403 as tb1_J101403"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101404 as tb1_J101404"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101405 as tb1_J101405"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101406 as tb1_J101406"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101407 as tb1_J101407"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101408 as tb1_J101408"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101409 as tb1_J101409"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101501 as tb1_J101501"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101502 as tb1_J101502"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101503 as tb1_J101503"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101504 as tb1_J101504"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101505 as tb1_J101505"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101506 as tb1_J101506"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101507 as tb1_J101507"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101508 as tb1_J101508"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101509 as tb1_J101509"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101601 as tb1_J101601"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101602 as tb1_J101602"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101603 as tb1_J101603"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101604 as tb1_J101604"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101605 as tb1_J101605"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101606 as tb1_J101606"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101607 as tb1_J101607"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101608 as tb1_J101608"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101609 as tb1_J101609"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101701 as tb1_J101701"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101702 as tb1_J101702"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101703 as tb1_J101703"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101704 as tb1_J101704"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101705 as tb1_J101705"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101706 as tb1_J101706"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101707 as tb1_J101707"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101708 as tb1_J101708"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101709 as tb1_J101709"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101801 as tb1_J101801"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101802 as tb1_J101802"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101803 as tb1_J101803"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101804 as tb1_J101804"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101805 as tb1_J101805"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101806 as tb1_J101806"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101807 as tb1_J101807"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101808 as tb1_J101808"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101809 as tb1_J101809"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101001 as tb1_J101001"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101002 as tb1_J101002"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101003 as tb1_J101003"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101004 as tb1_J101004"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101005 as tb1_J101005"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101006 as tb1_J101006"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101007 as tb1_J101007"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101008 as tb1_J101008"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101009 as tb1_J101009"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101901 as tb1_J101901"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101902 as tb1_J101902"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101903 as tb1_J101903"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101904 as tb1_J101904"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101905 as tb1_J101905"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101906 as tb1_J101906"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101907 as tb1_J101907"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101908 as tb1_J101908"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J101909 as tb1_J101909"

        ' tb2 supplies the same ten nine-item blocks as tb1, 90 columns in all, under the tb2_
        ' prefix.
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201101 as tb2_J201101"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201102 as tb2_J201102"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201103 as tb2_J201103"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201104 as tb2_J201104"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201105 as tb2_J201105"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201106 as tb2_J201106"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201107 as tb2_J201107"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201108 as tb2_J201108"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201109 as tb2_J201109"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201201 as tb2_J201201"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201202 as tb2_J201202"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201203 as tb2_J201203"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201204 as tb2_J201204"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201205 as tb2_J201205"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201206 as tb2_J201206"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201207 as tb2_J201207"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201208 as tb2_J201208"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201209 as tb2_J201209"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201301 as tb2_J201301"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201302 as tb2_J201302"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201303 as tb2_J201303"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201304 as tb2_J201304"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201305 as tb2_J201305"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201306 as tb2_J201306"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201307 as tb2_J201307"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201308 as tb2_J201308"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201309 as tb2_J201309"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201401 as tb2_J201401"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201402 as tb2_J201402"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201403 as tb2_J201403"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201404 as tb2_J201404"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201405 as tb2_J201405"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201406 as tb2_J201406"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201407 as tb2_J201407"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201408 as tb2_J201408"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201409 as tb2_J201409"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201501 as tb2_J201501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201502 as tb2_J201502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201503 as tb2_J201503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201504 as tb2_J201504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201505 as tb2_J201505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201506 as tb2_J201506"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201507 as tb2_J201507"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201508 as tb2_J201508"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201509 as tb2_J201509"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201601 as tb2_J201601"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201602 as tb2_J201602"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201603 as tb2_J201603"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201604 as tb2_J201604"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201605 as tb2_J201605"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201606 as tb2_J201606"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201607 as tb2_J201607"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201608 as tb2_J201608"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201609 as tb2_J201609"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201701 as tb2_J201701"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201702 as tb2_J201702"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201703 as tb2_J201703"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201704 as tb2_J201704"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201705 as tb2_J201705"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201706 as tb2_J201706"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201707 as tb2_J201707"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201708 as tb2_J201708"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201709 as tb2_J201709"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201801 as tb2_J201801"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201802 as tb2_J201802"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201803 as tb2_J201803"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201804 as tb2_J201804"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201805 as tb2_J201805"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201806 as tb2_J201806"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201807 as tb2_J201807"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201808 as tb2_J201808"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201809 as tb2_J201809"

        ' tb2's 1001–1009 block is appended after its 18xx block, in the same order used for tb1.
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201001 as tb2_J201001"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201002 as tb2_J201002"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201003 as tb2_J201003"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201004 as tb2_J201004"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201005 as tb2_J201005"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201006 as tb2_J201006"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201007 as tb2_J201007"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201008 as tb2_J201008"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201009 as tb2_J201009"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J201901 as tb2_J201901"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201902 as tb2_J201902"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201903 as tb2_J201903"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201904 as tb2_J201904"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201905 as tb2_J201905"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201906 as tb2_J201906"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201907 as tb2_J201907"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201908 as tb2_J201908"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J201909 as tb2_J201909"

        ' tb3 has no 16xx block. Its blocks are 11xx–15xx, 17xx, 18xx, 10xx and 19xx, 81 columns
        ' in all, under the tb3_ prefix.
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301101 as tb3_J301101"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301102 as tb3_J301102"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301103 as tb3_J301103"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301104 as tb3_J301104"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301105 as tb3_J301105"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301106 as tb3_J301106"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301107 as tb3_J301107"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301108 as tb3_J301108"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301109 as tb3_J301109"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301201 as tb3_J301201"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301202 as tb3_J301202"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301203 as tb3_J301203"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301204 as tb3_J301204"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301205 as tb3_J301205"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301206 as tb3_J301206"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301207 as tb3_J301207"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301208 as tb3_J301208"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301209 as tb3_J301209"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301301 as tb3_J301301"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301302 as tb3_J301302"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301303 as tb3_J301303"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301304 as tb3_J301304"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301305 as tb3_J301305"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301306 as tb3_J301306"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301307 as tb3_J301307"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301308 as tb3_J301308"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301309 as tb3_J301309"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301401 as tb3_J301401"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301402 as tb3_J301402"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301403 as tb3_J301403"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301404 as tb3_J301404"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301405 as tb3_J301405"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301406 as tb3_J301406"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301407 as tb3_J301407"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301408 as tb3_J301408"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301409 as tb3_J301409"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301501 as tb3_J301501"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301502 as tb3_J301502"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301503 as tb3_J301503"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301504 as tb3_J301504"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301505 as tb3_J301505"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301506 as tb3_J301506"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301507 as tb3_J301507"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301508 as tb3_J301508"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301509 as tb3_J301509"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301701 as tb3_J301701"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301702 as tb3_J301702"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301703 as tb3_J301703"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301704 as tb3_J301704"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301705 as tb3_J301705"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301706 as tb3_J301706"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301707 as tb3_J301707"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301708 as tb3_J301708"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301709 as tb3_J301709"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301801 as tb3_J301801"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301802 as tb3_J301802"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301803 as tb3_J301803"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301804 as tb3_J301804"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301805 as tb3_J301805"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301806 as tb3_J301806"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301807 as tb3_J301807"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301808 as tb3_J301808"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301809 as tb3_J301809"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301001 as tb3_J301001"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301002 as tb3_J301002"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301003 as tb3_J301003"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301004 as tb3_J301004"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301005 as tb3_J301005"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301006 as tb3_J301006"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301007 as tb3_J301007"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301008 as tb3_J301008"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301009 as tb3_J301009"

        Sql_Select_Set = Sql_Select_Set & ",tb3.J301901 as tb3_J301901"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301902 as tb3_J301902"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301903 as tb3_J301903"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301904 as tb3_J301904"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301905 as tb3_J301905"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301906 as tb3_J301906"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301907 as tb3_J301907"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301908 as tb3_J301908"
        Sql_Select_Set = Sql_Select_Set & ",tb3.J301909 as tb3_J301909"

        ' tb4 has the same layout as tb3, 81 columns without a 16xx block, under the tb4_ prefix.
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401101 as tb4_J401101"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401102 as tb4_J401102"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401103 as tb4_J401103"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401104 as tb4_J401104"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401105 as tb4_J401105"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401106 as tb4_J401106"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401107 as tb4_J401107"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401108 as tb4_J401108"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401109 as tb4_J401109"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401201 as tb4_J401201"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401202 as tb4_J401202"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401203 as tb4_J401203"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401204 as tb4_J401204"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401205 as tb4_J401205"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401206 as tb4_J401206"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401207 as tb4_J401207"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401208 as tb4_J401208"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401209 as tb4_J401209"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401301 as tb4_J401301"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401302 as tb4_J401302"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401303 as tb4_J401303"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401304 as tb4_J401304"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401305 as tb4_J401305"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401306 as tb4_J401306"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401307 as tb4_J401307"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401308 as tb4_J401308"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401309 as tb4_J401309"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401401 as tb4_J401401"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401402 as tb4_J401402"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401403 as tb4_J401403"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401404 as tb4_J401404"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401405 as tb4_J401405"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401406 as tb4_J401406"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401407 as tb4_J401407"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401408 as tb4_J401408"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401409 as tb4_J401409"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401501 as tb4_J401501"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401502 as tb4_J401502"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401503 as tb4_J401503"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401504 as tb4_J401504"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401505 as tb4_J401505"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401506 as tb4_J401506"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401507 as tb4_J401507"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401508 as tb4_J401508"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401509 as tb4_J401509"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401701 as tb4_J401701"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401702 as tb4_J401702"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401703 as tb4_J401703"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401704 as tb4_J401704"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401705 as tb4_J401705"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401706 as tb4_J401706"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401707 as tb4_J401707"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401708 as tb4_J401708"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401709 as tb4_J401709"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401801 as tb4_J401801"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401802 as tb4_J401802"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401803 as tb4_J401803"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401804 as tb4_J401804"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401805 as tb4_J401805"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401806 as tb4_J401806"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401807 as tb4_J401807"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401808 as tb4_J401808"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401809 as tb4_J401809"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401001 as tb4_J401001"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401002 as tb4_J401002"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401003 as tb4_J401003"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401004 as tb4_J401004"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401005 as tb4_J401005"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401006 as tb4_J401006"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401007 as tb4_J401007"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401008 as tb4_J401008"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401009 as tb4_J401009"

        Sql_Select_Set = Sql_Select_Set & ",tb4.J401901 as tb4_J401901"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401902 as tb4_J401902"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401903 as tb4_J401903"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401904 as tb4_J401904"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401905 as tb4_J401905"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401906 as tb4_J401906"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401907 as tb4_J401907"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401908 as tb4_J401908"
        Sql_Select_Set = Sql_Select_Set & ",tb4.J401909 as tb4_J401909"

        ' Correlated scalar subquery on the same TCD and HCD as the row. It yields null when there
        ' is no master row and raises a database error if more than one row matches. The same
        ' master is also left-joined below as hm1.
        Sql_Select_Set = Sql_Select_Set & ",(select HNM from 保険者マスタ where " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD) as HNAME"

        'ヘッダーの取得
        Sql_Select_Set = Sql_Select_Set & ",(select J1501 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J1501"

        ' Each header value is a separate scalar subquery on the same JISY08KF732 row, matched by
        ' NENDO, TCD, HCD and KBN = gskbn1. When no row has that KBN, every header column in the
        ' result is null.
        Sql_Select_Set = Sql_Select_Set & ",(select J1502 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J1502"

        Sql_Select_Set = Sql_Select_Set & ",(select J1503 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J1503"

        Sql_Select_Set = Sql_Select_Set & ",(select J1504 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J1504"

        Sql_Select_Set = Sql_Select_Set & ",(select J1505 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J1505"


        Sql_Select_Set = Sql_Select_Set & ",(select J1506 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J1506"

        Sql_Select_Set = Sql_Select_Set & ",(select J1508 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J1508"

        Sql_Select_Set = Sql_Select_Set & ",(select J1509 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J1509"

        ' The J35xx group has no 06 item, unlike J15xx and J25xx. Only 01–05, 08 and 09 are
        ' fetched.
        Sql_Select_Set = Sql_Select_Set & ",(select J3501 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J3501"

        Sql_Select_Set = Sql_Select_Set & ",(select J3502 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J3502"

        Sql_Select_Set = Sql_Select_Set & ",(select J3503 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J3503"

        Sql_Select_Set = Sql_Select_Set & ",(select J3504 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J3504"


        Sql_Select_Set = Sql_Select_Set & ",(select J3505 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J3505"

        Sql_Select_Set = Sql_Select_Set & ",(select J3508 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J3508"

        Sql_Select_Set = Sql_Select_Set & ",(select J3509 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J3509"


        ' The J25xx group mirrors J15xx: items 01–06, 08 and 09.
        Sql_Select_Set = Sql_Select_Set & ",(select J2501 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J2501"

        Sql_Select_Set = Sql_Select_Set & ",(select J2502 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J2502"

        Sql_Select_Set = Sql_Select_Set & ",(select J2503 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J2503"

        Sql_Select_Set = Sql_Select_Set & ",(select J2504 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J2504"

        Sql_Select_Set = Sql_Select_Set & ",(select J2505 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J2505"


        Sql_Select_Set = Sql_Select_Set & ",(select J2506 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J2506"

        Sql_Select_Set = Sql_Select_Set & ",(select J2508 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J2508"

        Sql_Select_Set = Sql_Select_Set & ",(select J2509 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J2509"

        ' The J45xx group mirrors J35xx and also has no 06 item.
        Sql_Select_Set = Sql_Select_Set & ",(select J4501 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J4501"

        Sql_Select_Set = Sql_Select_Set & ",(select J4502 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J4502"

        Sql_Select_Set = Sql_Select_Set & ",(select J4503 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J4503"

        Sql_Select_Set = Sql_Select_Set & ",(select J4504 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J4504"

        Sql_Select_Set = Sql_Select_Set & ",(select J4505 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J4505"

        Sql_Select_Set = Sql_Select_Set & ",(select J4508 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J4508"

        Sql_Select_Set = Sql_Select_Set & ",(select J4509 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J4509"

        ' The last header item. It uses the same NENDO, TCD, HCD and KBN match as the others.
        Sql_Select_Set = Sql_Select_Set & ",(select J0151 from JISY08KF732 where " & _
            " NENDO=tb1.NENDO " & _
            " and " & _
            " TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD " & _
            " and " & _
            " KBN='" & gskbn1 & "')" & _
            " as J0151"

        ' Era labels are computed on the web server, not in SQL. Spaces are stripped from each
        ' label, and the label is embedded as a quoted literal, so every result row carries the
        ' same value.
        Dim gWareki As String = cm.GetWareki(gﾈﾝﾄﾞ)
        Sql_Select_Set = Sql_Select_Set & ",'" & gWareki.Replace(" ", "") & "' as Wareki"
        ' DateAdd with "yyyy" shifts whole years. Example: gﾈﾝﾄﾞ of 1 April 2023 gives 1 April
        ' 2024 here and 1 April 2028 for Wareki5. A 29 February base date becomes 28 February in
        ' non-leap years.
        Dim aWareki As String = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ))
        Sql_Select_Set = Sql_Select_Set & ",'" & aWareki.Replace(" ", "") & "' as Wareki1"
        Dim aWareki2 As String = cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ))
        Sql_Select_Set = Sql_Select_Set & ",'" & aWareki2.Replace(" ", "") & "' as Wareki2"
        Dim aWareki3 As String = cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ))
        Sql_Select_Set = Sql_Select_Set & ",'" & aWareki3.Replace(" ", "") & "' as Wareki3"
        Dim aWareki4 As String = cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ))
        Sql_Select_Set = Sql_Select_Set & ",'" & aWareki4.Replace(" ", "") & "' as Wareki4"
        Dim aWareki5 As String = cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ))
        Sql_Select_Set = Sql_Select_Set & ",'" & aWareki5.Replace(" ", "") & "' as Wareki5"

        ' Labels for earlier years use negative offsets and the aliases Wareki01 to Wareki05.
        ' Example: a 2023 base gives 2022 for Wareki01 and 2018 for Wareki05.
        Dim bWareki As String = cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))
        Sql_Select_Set = Sql_Select_Set & ",'" & bWareki.Replace(" ", "") & "' as Wareki01"
        Dim bWareki2 As String = cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))
        Sql_Select_Set = Sql_Select_Set & ",'" & bWareki2.Replace(" ", "") & "' as Wareki02"
        Dim bWareki3 As String = cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ))
        Sql_Select_Set = Sql_Select_Set & ",'" & bWareki3.Replace(" ", "") & "' as Wareki03"
        Dim bWareki4 As String = cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ))
        Sql_Select_Set = Sql_Select_Set & ",'" & bWareki4.Replace(" ", "") & "' as Wareki04"
        Dim bWareki5 As String = cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ))
        Sql_Select_Set = Sql_Select_Set & ",'" & bWareki5.Replace(" ", "") & "' as Wareki05"

        ' hm1 and tm1 are left joins, so these columns are null when no master row exists, and the
        ' tb1 row is kept.
        Sql_Select_Set = Sql_Select_Set + ", hm1.TNM as hm1_TNM"
        Sql_Select_Set = Sql_Select_Set + ", hm1.HNM as hm1_HNM"
        Sql_Select_Set = Sql_Select_Set + ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive and otherwise uses hcd. FM000 zero-pads to three
        ' digits without a leading blank. Example: oldhcd 0 with hcd 7 gives "007", and oldhcd 12
        ' gives "012".
        Sql_Select_Set = Sql_Select_Set + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' Comes from the status subquery jm1 and is null when no status row with DIV 'J' matches.
        Sql_Select_Set = Sql_Select_Set + ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set = Sql_Select_Set + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as text in 24-hour HH24:MI:SS form.
        Sql_Select_Set = Sql_Select_Set + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the GENGO rows whose date ranges contain gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki
        ' respectively.
        Sql_Select_Set = Sql_Select_Set + ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set = Sql_Select_Set + ", gm1.SDATE as gm1_SDATE"

        ' Selected by gﾈﾝｹﾞﾂ in the gm2 join.
        Sql_Select_Set = Sql_Select_Set + ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set = Sql_Select_Set + ", gm2.SDATE as gm2_SDATE"

        ' Selected by stuki in the gm3 join, so stuki must be computed before the FROM clause is
        ' built.
        Sql_Select_Set = Sql_Select_Set + ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set = Sql_Select_Set + ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. IIf evaluates both
        ' DateAdd calls and returns Object, which is converted back to Date. Example: gﾈﾝｹﾞﾂ of 1
        ' March 2024 gives 1 December 2023 for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 150, but 1 January 2024 for 300.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date is turned into text by VB's implicit conversion, which follows the server's
        ' current culture. The column's exact format therefore depends on that setting.
        Sql_Select_Set = Sql_Select_Set + ",'" & stuki & "' as stuki"

        '様式#の判定
        Select Case gskbn1
            ' Each known gskbn1 code adds its own form title and target text. Case Else still
            ' emits both columns as empty strings, so the result always has the same column set
            ' whatever the code.
            Case "7321"
                Sql_Select_Set = Sql_Select_Set & ",'様式第７－３（その２－１）附表' as 様式名"
                Sql_Select_Set = Sql_Select_Set & ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7322"
                Sql_Select_Set = Sql_Select_Set & ",'様式第７－３（その２－２）附表' as 様式名"
                Sql_Select_Set = Sql_Select_Set & ",'（国保組合従来分（平成28年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7323"
                Sql_Select_Set = Sql_Select_Set & ",'様式第７－３（その２－３）附表' as 様式名"
                Sql_Select_Set = Sql_Select_Set & ",'（国保組合従来分（平成29年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7324"
                Sql_Select_Set = Sql_Select_Set & ",'様式第７－３（その２－４）附表' as 様式名"
                Sql_Select_Set = Sql_Select_Set & ",'（国保組合従来分（平成30年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7325"
                Sql_Select_Set = Sql_Select_Set & ",'様式第７－３（その２－５）附表' as 様式名"
                Sql_Select_Set = Sql_Select_Set & ",'（国保組合従来分（令和１年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7326"
                Sql_Select_Set = Sql_Select_Set & ",'様式第７－３（その２－６）附表' as 様式名"
                Sql_Select_Set = Sql_Select_Set & ",'（国保組合従来分（令和２年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7327"
                Sql_Select_Set = Sql_Select_Set & ",'様式第７－３（その２－７）附表' as 様式名"
                Sql_Select_Set = Sql_Select_Set & ",'（国保組合従来分（令和３年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7328"
                Sql_Select_Set = Sql_Select_Set & ",'様式第７－３（その２－８）附表' as 様式名"
                Sql_Select_Set = Sql_Select_Set & ",'（国保組合従来分（令和４年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7329"
                Sql_Select_Set = Sql_Select_Set & ",'様式第７－３（その２－９）附表' as 様式名"
                Sql_Select_Set = Sql_Select_Set & ",'（国保組合従来分（令和５年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            ' The tenth code uses the letter A rather than a two-digit suffix and matches the
            ' title (その２－１０).
            Case "732A"
                Sql_Select_Set = Sql_Select_Set & ",'様式第７－３（その２－１０）附表' as 様式名"
                Sql_Select_Set = Sql_Select_Set & ",'（国保組合従来分（令和６年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case Else
                Sql_Select_Set = Sql_Select_Set & ",'' as 様式名"
                Sql_Select_Set = Sql_Select_Set & ",'' as 対象年度"
        End Select

        '履歴テーブルの検索(その1)
        Sql_Select_Set = Sql_Select_Set & " from JISYFINP1 as tb1"
        ' The inner joins to tb2, tb3 and tb4 drop any tb1 row that lacks a partner with the same
        ' NENDO, TCD and HCD in every one of them. Several partners for one key would repeat that
        ' tb1 row.
        Sql_Select_Set = Sql_Select_Set & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        Sql_Select_Set = Sql_Select_Set & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        Sql_Select_Set = Sql_Select_Set & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        ' Left join by TCD and HCD. It supplies the hm1 columns and the hm1_hcd choice between
        ' oldhcd and hcd.
        Sql_Select_Set = Sql_Select_Set & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & _
                                                                          " hm1.HCD = tb1.HCD"
        ' The prefecture master is matched on TCD alone.
        Sql_Select_Set = Sql_Select_Set & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping by every selected column reduces 状況F to distinct rows. The join then keeps only
        ' DIV 'J'. If more than one distinct status row matches a key, the tb1 row appears once
        ' per match.
        Sql_Select_Set = Sql_Select_Set & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and " & _
                                                                                              "jm1.TCD=tb1.TCD and " & _
                                                                                              "jm1.HCD=tb1.HCD and " & _
                                                                                              "jm1.DIV='J'"
        ' These era joins are not tied to tb1. Each attaches the same GENGO row to every result
        ' row, matched by comparing yyyyMMdd text against SDATE and EDATE. If no range contains
        ' the date, the gm columns are null, and overlapping ranges would repeat rows.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        'Where句の作成
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                                            " " & _
                            " and " & _
                            " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        'ORDER BY句の設定（保険者毎）
        Sql_Select_Set = Sql_Select_Set & " order by tb1.hcd"

        ' The trailing semicolon ends the statement, so no clause can be appended after it.
        Sql_Select_Set = Sql_Select_Set & ";"    ''--- 2010/04/16 追加

        ' The text returned covers the select list, joins, WHERE and ORDER BY. Page_Load sends it
        ' to ExecuteSql3 exactly as built.
        Return Sql_Select_Set
    End Function

    ''' <summary>
    ''' Shows two messages as one browser alert by writing an inline script into the response at the
    ''' current point of output.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String
        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and control characters, so the
        ' message cannot end the single-quoted JavaScript string early. The VB literal "\n" passes
        ' through as backslash-n, which JavaScript reads as a line break between the two messages.
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "</script>"

        ' Written directly to the output stream. In the Page_Load error path this script comes
        ' before any page markup the request goes on to produce.
        Response.Write(msg)
    End Sub
End Class
