' Builds one report PDF when the page loads and sends it to the browser as the whole response.
' Page_Load needs the session's Param structure and copies its values into page fields. It then
' calls Sql_Select_Set, which reads those fields to build a single SELECT string, so the copying
' must come first. The query's first result table becomes data source DataSet1 of the local report
' J070311F印.rdlc, which is rendered to PDF and written out. Errors other than the expected end of
' the request become a browser alert through JMsgBox, and the ODBC connection is closed in the
' Finally.
Imports Microsoft.Reporting.WebForms


''' <summary>
''' Page_Load fills each field from the session's Param structure, and Sql_Select_Set reads them in
''' the same request; because ASP.NET creates a new page object for each request, none of them keeps
''' its value between requests.
''' </summary>
Public Class J070311F印
    Inherits System.Web.UI.Page

    Dim guserid As String

    ''' <summary>
    ''' Formatted as two digits in the check key and appended unquoted to the WHERE clause as the
    ''' tb1.TCD value.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Decides whether stuki is three or two months before gﾈﾝｹﾞﾂ in Sql_Select_Set, and fills
    ''' three digits of the check key.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Drives gm2's period lookup and is the base that stuki is shifted from; only its year and
    ''' month reach the check key.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Filters tb1.NENDO and anchors the eleven Wareki columns, which run from five years before it
    ''' to five years after it.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Formatted as two digits at the end of the check key.
    ''' </summary>
    Dim gdiv As Integer
    Dim gmenu As String

    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer

    ''' <summary>
    ''' Picks the title text in Sql_Select_Set and is the KBN value matched in every JISY08KF732
    ''' subquery.
    ''' </summary>
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String

    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as an empty structure and is replaced from the session at the start of Page_Load.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs the whole request in a fixed order: session check, field copy, query, render, write;
    ''' Sql_Select_Set reads the copied fields, so it is called only after they are set.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without Session("Param") there are no values to query with, so the user is sent to the
        ' login page with a timeout flag; Response.Redirect ends the response there, so nothing
        ' below runs.
        If (Session("Param") Is Nothing) Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' CType throws InvalidCastException if the session holds another type under this key.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        'ｼｽﾃﾑﾊﾟﾗﾒﾀ―取得
        guserid = pm.guserid

        ' Copied into fields so that Sql_Select_Set can read them without going back to the
        ' session.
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

        ' Fixed-width key; for example, gﾈﾝﾄﾞ 2023-04-01, gﾈﾝｹﾞﾂ 2024-03-01, TCD 5, HCD 12 and
        ' gdiv 1 give "2023" + "202403" + "05" + "012" + "01" = "20232024030501201". A value wider
        ' than its format, such as HCD 1234, is not cut, so the key gets longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' MapPath of the application's virtual root plus a slash gives the physical root folder
        ' ending in a separator, so the .rdlc file name can be appended directly; the report file
        ' must be in that root folder.
        Dim repolder As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        ' 一覧データ取得
        Dim OdbcDB As New OdbcDbIf
        ' Named DataSet1 like the report data source, though it is replaced by the DataSet that
        ' ExecuteSql3 returns.
        Dim setDs As New DataSet("DataSet1")
        Dim rds As New ReportDataSource

        ' The SQL text is built before the Try, so an exception while building it is not handled
        ' by the Catch blocks below and the Finally does not run.
        Dim Sql As String = Sql_Select_Set()

        ' Whatever happens inside, including the ThreadAbortException from Response.End, the
        ' Finally calls Disconnect.
        Try
            ' 抽出したデータ①を、データセットにセットする
            OdbcDB.Connect("kokuho", "kokuho", "YOUR_PASSWORD", -1)
            ' Only Tables(0) of the result is bound later, so the query's rows must arrive as the
            ' first table.
            setDs = OdbcDB.ExecuteSql3(Sql, -1)

            ' ReportViewerのレポート定義ファイルをセットする。
            ReportViewer1.Reset()
            ' Reset clears any earlier report definition and data sources on the control, so the
            ' path set here and the single data source added below are the only ones in effect.
            ReportViewer1.LocalReport.ReportPath = repolder & "J070311F印.rdlc"

            ' 印刷データをセットする
            rds.Name = "DataSet1"
            ' Each column alias from Sql_Select_Set becomes a field name the report can reference,
            ' so renaming an alias needs the same change in the .rdlc.
            rds.Value = setDs.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' レポートをＰＤＦに変換し、ブラウザに表示する
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids() As String = Nothing
            Dim warnings() As Warning = Nothing
            ' Passing Nothing as device info uses the PDF renderer's defaults; the whole document
            ' is built in memory as one byte array before anything is sent.
            Dim PDFDate() As Byte = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)
            ' Marks the body as PDF; Response.End below stops the page's own markup from being
            ' added after the bytes.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(PDFDate)
            ' Response.End ends the request by raising ThreadAbortException; the first Catch
            ' exists so this expected exception is not reported as an error, and the runtime
            ' raises it again after that Catch, so the request still ends.
            Response.End()

            setDs.Dispose()
            rds = Nothing

        Catch oExcept As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, including a missing report file, a failed query or a render
            ' error, is shown as an alert whose first line is the method name; Response.End was
            ' not reached on this path, so the page then goes on to render.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' DB切断
            OdbcDB.Disconnect()
        End Try
    End Sub

    ' SQL作成(SELECT)
    Private Function Sql_Select_Set() As String
        ' Builds one SELECT as a single string in this order: base columns from four joined
        ' JISYFINP tables, scalar lookups, literal columns computed here, the master and status
        ' joins, the GENGO joins, then a filter on year and TCD.
        Dim rtn As String = ""
        ' Doubling single quotes keeps gskbn1 inside the quoted KBN literals below; for example,
        ' 73'1 becomes 73''1.
        Dim kbn As String = Replace(gskbn1, "'", "''")

        rtn = "select "

        ' 計算のベースとなるテーブル
        rtn += " tb1.TCD as tb1_TCD"
        ' Each alias puts its table alias in front (tb1_ to tb4_) so that same-named report fields
        ' stay apart; tb1 also supplies NENDO, TCD and HCD, the keys the other three tables join
        ' on.
        rtn += ",tb1.HCD as tb1_HCD"
        rtn += ",tb1.NENDO as tb1_NENDO"
        rtn += ",tb1.J101101 as tb1_J101101"
        rtn += ",tb1.J101102 as tb1_J101102"
        rtn += ",tb1.J101103 as tb1_J101103"
        rtn += ",tb1.J101104 as tb1_J101104"
        rtn += ",tb1.J101105 as tb1_J101105"
        rtn += ",tb1.J101106 as tb1_J101106"
        rtn += ",tb1.J101107 as tb1_J101107"
        rtn += ",tb1.J101108 as tb1_J101108"
        rtn += ",tb1.J101109 as tb1_J101109"
        rtn += ",tb1.J101201 as tb1_J101201"
        rtn += ",tb1.J101202 as tb1_J101202"
        rtn += ",tb1.J101203 as tb1_J101203"
        rtn += ",tb1.J101204 as tb1_J101204"
        rtn += ",tb1.J101205 as tb1_J101205"
        rtn += ",tb1.J101206 as tb1_J101206"
        rtn += ",tb1.J101207 as tb1_J101207"
        rtn += ",tb1.J101208 as tb1_J101208"
        rtn += ",tb1.J101209 as tb1_J101209"
        rtn += ",tb1.J101301 as tb1_J101301"
        rtn += ",tb1.J101302 as tb1_J101302"
        rtn += ",tb1.J101303 as tb1_J101303"
        rtn += ",tb1.J101304 as tb1_J101304"
        rtn += ",tb1.J101305 as tb1_J101305"
        rtn += ",tb1.J101306 as tb1_J101306"
        rtn += ",tb1.J101307 as tb1_J101307"
        rtn += ",tb1.J101308 as tb1_J101308"
        rtn += ",tb1.J101309 as tb1_J101309"
        rtn += ",tb1.J101401 as tb1_J101401"
        rtn += ",tb1.J101402 as tb1_J101402"
        rtn += ",tb1.J101403 as tb1_J101403"
        rtn += ",tb1.J101404 as tb1_J101404"
        rtn += ",tb1.J101405 as tb1_J101405"
        rtn += ",tb1.J101406 as tb1_J101406"
        rtn += ",tb1.J101407 as tb1_J101407"
        rtn += ",tb1.J101408 as tb1_J101408"
        rtn += ",tb1.J101409 as tb1_J101409"
        rtn += ",tb1.J101501 as tb1_J101501"
        rtn += ",tb1.J101502 as tb1_J101502"
        rtn += ",tb1.J101503 as tb1_J101503"
        rtn += ",tb1.J101504 as tb1_J101504"
        rtn += ",tb1.J101505 as tb1_J101505"
        rtn += ",tb1.J101506 as tb1_J101506"
        rtn += ",tb1.J101507 as tb1_J101507"
        rtn += ",tb1.J101508 as tb1_J101508"
        rtn += ",tb1.J101509 as tb1_J101509"
        rtn += ",tb1.J101601 as tb1_J101601"
        rtn += ",tb1.J101602 as tb1_J101602"
        rtn += ",tb1.J101603 as tb1_J101603"
        rtn += ",tb1.J101604 as tb1_J101604"
        rtn += ",tb1.J101605 as tb1_J101605"
        rtn += ",tb1.J101606 as tb1_J101606"
        rtn += ",tb1.J101607 as tb1_J101607"
        rtn += ",tb1.J101608 as tb1_J101608"
        rtn += ",tb1.J101609 as tb1_J101609"
        rtn += ",tb1.J101701 as tb1_J101701"
        rtn += ",tb1.J101702 as tb1_J101702"
        rtn += ",tb1.J101703 as tb1_J101703"
        rtn += ",tb1.J101704 as tb1_J101704"
        rtn += ",tb1.J101705 as tb1_J101705"
        rtn += ",tb1.J101706 as tb1_J101706"
        rtn += ",tb1.J101707 as tb1_J101707"
        rtn += ",tb1.J101708 as tb1_J101708"
        rtn += ",tb1.J101709 as tb1_J101709"
        rtn += ",tb1.J101801 as tb1_J101801"
        rtn += ",tb1.J101802 as tb1_J101802"
        rtn += ",tb1.J101803 as tb1_J101803"
        rtn += ",tb1.J101804 as tb1_J101804"
        rtn += ",tb1.J101805 as tb1_J101805"
        rtn += ",tb1.J101806 as tb1_J101806"
        rtn += ",tb1.J101807 as tb1_J101807"
        rtn += ",tb1.J101808 as tb1_J101808"
        rtn += ",tb1.J101809 as tb1_J101809"
        rtn += ",tb1.J101001 as tb1_J101001"
        rtn += ",tb1.J101002 as tb1_J101002"
        rtn += ",tb1.J101003 as tb1_J101003"
        rtn += ",tb1.J101004 as tb1_J101004"
        rtn += ",tb1.J101005 as tb1_J101005"
        rtn += ",tb1.J101006 as tb1_J101006"
        rtn += ",tb1.J101007 as tb1_J101007"
        rtn += ",tb1.J101008 as tb1_J101008"
        rtn += ",tb1.J101009 as tb1_J101009"
        rtn += ",tb1.J101901 as tb1_J101901"
        rtn += ",tb1.J101902 as tb1_J101902"
        rtn += ",tb1.J101903 as tb1_J101903"
        rtn += ",tb1.J101904 as tb1_J101904"
        rtn += ",tb1.J101905 as tb1_J101905"
        rtn += ",tb1.J101906 as tb1_J101906"
        rtn += ",tb1.J101907 as tb1_J101907"
        rtn += ",tb1.J101908 as tb1_J101908"
        rtn += ",tb1.J101909 as tb1_J101909"
        rtn += ",tb2.J201101 as tb2_J201101"
        rtn += ",tb2.J201102 as tb2_J201102"
        rtn += ",tb2.J201103 as tb2_J201103"
        rtn += ",tb2.J201104 as tb2_J201104"
        rtn += ",tb2.J201105 as tb2_J201105"
        rtn += ",tb2.J201106 as tb2_J201106"
        rtn += ",tb2.J201107 as tb2_J201107"
        rtn += ",tb2.J201108 as tb2_J201108"
        rtn += ",tb2.J201109 as tb2_J201109"
        rtn += ",tb2.J201201 as tb2_J201201"
        rtn += ",tb2.J201202 as tb2_J201202"
        rtn += ",tb2.J201203 as tb2_J201203"
        rtn += ",tb2.J201204 as tb2_J201204"
        rtn += ",tb2.J201205 as tb2_J201205"
        rtn += ",tb2.J201206 as tb2_J201206"
        rtn += ",tb2.J201207 as tb2_J201207"
        rtn += ",tb2.J201208 as tb2_J201208"
        rtn += ",tb2.J201209 as tb2_J201209"
        rtn += ",tb2.J201301 as tb2_J201301"
        rtn += ",tb2.J201302 as tb2_J201302"
        rtn += ",tb2.J201303 as tb2_J201303"
        rtn += ",tb2.J201304 as tb2_J201304"
        rtn += ",tb2.J201305 as tb2_J201305"
        rtn += ",tb2.J201306 as tb2_J201306"
        rtn += ",tb2.J201307 as tb2_J201307"
        rtn += ",tb2.J201308 as tb2_J201308"
        rtn += ",tb2.J201309 as tb2_J201309"
        rtn += ",tb2.J201401 as tb2_J201401"
        rtn += ",tb2.J201402 as tb2_J201402"
        rtn += ",tb2.J201403 as tb2_J201403"
        rtn += ",tb2.J201404 as tb2_J201404"
        rtn += ",tb2.J201405 as tb2_J201405"
        rtn += ",tb2.J201406 as tb2_J201406"
        rtn += ",tb2.J201407 as tb2_J201407"
        rtn += ",tb2.J201408 as tb2_J201408"
        rtn += ",tb2.J201409 as tb2_J201409"
        rtn += ",tb2.J201501 as tb2_J201501"
        rtn += ",tb2.J201502 as tb2_J201502"
        rtn += ",tb2.J201503 as tb2_J201503"
        rtn += ",tb2.J201504 as tb2_J201504"
        rtn += ",tb2.J201505 as tb2_J201505"
        rtn += ",tb2.J201506 as tb2_J201506"
        rtn += ",tb2.J201507 as tb2_J201507"
        rtn += ",tb2.J201508 as tb2_J201508"
        rtn += ",tb2.J201509 as tb2_J201509"
        rtn += ",tb2.J201601 as tb2_J201601"
        rtn += ",tb2.J201602 as tb2_J201602"
        rtn += ",tb2.J201603 as tb2_J201603"
        rtn += ",tb2.J201604 as tb2_J201604"
        rtn += ",tb2.J201605 as tb2_J201605"
        rtn += ",tb2.J201606 as tb2_J201606"
        rtn += ",tb2.J201607 as tb2_J201607"
        rtn += ",tb2.J201608 as tb2_J201608"
        rtn += ",tb2.J201609 as tb2_J201609"
        rtn += ",tb2.J201701 as tb2_J201701"
        rtn += ",tb2.J201702 as tb2_J201702"
        rtn += ",tb2.J201703 as tb2_J201703"
        rtn += ",tb2.J201704 as tb2_J201704"
        rtn += ",tb2.J201705 as tb2_J201705"
        rtn += ",tb2.J201706 as tb2_J201706"
        rtn += ",tb2.J201707 as tb2_J201707"
        rtn += ",tb2.J201708 as tb2_J201708"
        rtn += ",tb2.J201709 as tb2_J201709"
        rtn += ",tb2.J201801 as tb2_J201801"
        rtn += ",tb2.J201802 as tb2_J201802"
        rtn += ",tb2.J201803 as tb2_J201803"
        rtn += ",tb2.J201804 as tb2_J201804"
        rtn += ",tb2.J201805 as tb2_J201805"
        rtn += ",tb2.J201806 as tb2_J201806"
        rtn += ",tb2.J201807 as tb2_J201807"
        rtn += ",tb2.J201808 as tb2_J201808"
        rtn += ",tb2.J201809 as tb2_J201809"
        rtn += ",tb2.J201001 as tb2_J201001"
        rtn += ",tb2.J201002 as tb2_J201002"
        rtn += ",tb2.J201003 as tb2_J201003"
        rtn += ",tb2.J201004 as tb2_J201004"
        rtn += ",tb2.J201005 as tb2_J201005"
        rtn += ",tb2.J201006 as tb2_J201006"
        rtn += ",tb2.J201007 as tb2_J201007"
        rtn += ",tb2.J201008 as tb2_J201008"
        rtn += ",tb2.J201009 as tb2_J201009"
        rtn += ",tb2.J201901 as tb2_J201901"
        rtn += ",tb2.J201902 as tb2_J201902"
        rtn += ",tb2.J201903 as tb2_J201903"
        rtn += ",tb2.J201904 as tb2_J201904"
        rtn += ",tb2.J201905 as tb2_J201905"
        rtn += ",tb2.J201906 as tb2_J201906"
        rtn += ",tb2.J201907 as tb2_J201907"
        rtn += ",tb2.J201908 as tb2_J201908"
        rtn += ",tb2.J201909 as tb2_J201909"
        rtn += ",tb3.J301101 as tb3_J301101"
        rtn += ",tb3.J301102 as tb3_J301102"
        rtn += ",tb3.J301103 as tb3_J301103"
        rtn += ",tb3.J301104 as tb3_J301104"
        rtn += ",tb3.J301105 as tb3_J301105"
        rtn += ",tb3.J301106 as tb3_J301106"
        rtn += ",tb3.J301107 as tb3_J301107"
        rtn += ",tb3.J301108 as tb3_J301108"
        rtn += ",tb3.J301109 as tb3_J301109"
        rtn += ",tb3.J301201 as tb3_J301201"
        rtn += ",tb3.J301202 as tb3_J301202"
        rtn += ",tb3.J301203 as tb3_J301203"
        rtn += ",tb3.J301204 as tb3_J301204"
        rtn += ",tb3.J301205 as tb3_J301205"
        rtn += ",tb3.J301206 as tb3_J301206"
        rtn += ",tb3.J301207 as tb3_J301207"
        rtn += ",tb3.J301208 as tb3_J301208"
        rtn += ",tb3.J301209 as tb3_J301209"
        rtn += ",tb3.J301301 as tb3_J301301"
        rtn += ",tb3.J301302 as tb3_J301302"
        rtn += ",tb3.J301303 as tb3_J301303"
        rtn += ",tb3.J301304 as tb3_J301304"
        rtn += ",tb3.J301305 as tb3_J301305"
        rtn += ",tb3.J301306 as tb3_J301306"
        rtn += ",tb3.J301307 as tb3_J301307"
        rtn += ",tb3.J301308 as tb3_J301308"
        rtn += ",tb3.J301309 as tb3_J301309"
        rtn += ",tb3.J301401 as tb3_J301401"
        rtn += ",tb3.J301402 as tb3_J301402"
        rtn += ",tb3.J301403 as tb3_J301403"
        rtn += ",tb3.J301404 as tb3_J301404"
        rtn += ",tb3.J301405 as tb3_J301405"
        rtn += ",tb3.J301406 as tb3_J301406"
        rtn += ",tb3.J301407 as tb3_J301407"
        rtn += ",tb3.J301408 as tb3_J301408"
        rtn += ",tb3.J301409 as tb3_J301409"
        rtn += ",tb3.J301501 as tb3_J301501"
        rtn += ",tb3.J301502 as tb3_J301502"
        rtn += ",tb3.J301503 as tb3_J301503"
        rtn += ",tb3.J301504 as tb3_J301504"
        rtn += ",tb3.J301505 as tb3_J301505"
        rtn += ",tb3.J301506 as tb3_J301506"
        rtn += ",tb3.J301507 as tb3_J301507"
        rtn += ",tb3.J301508 as tb3_J301508"
        rtn += ",tb3.J301509 as tb3_J301509"
        ' The tb3 and tb4 selections go from the 15xx group straight to 17xx, so no 16xx columns
        ' are read from those two tables.
        rtn += ",tb3.J301701 as tb3_J301701"
        rtn += ",tb3.J301702 as tb3_J301702"
        rtn += ",tb3.J301703 as tb3_J301703"
        rtn += ",tb3.J301704 as tb3_J301704"
        rtn += ",tb3.J301705 as tb3_J301705"
        rtn += ",tb3.J301706 as tb3_J301706"
        rtn += ",tb3.J301707 as tb3_J301707"
        rtn += ",tb3.J301708 as tb3_J301708"
        rtn += ",tb3.J301709 as tb3_J301709"
        rtn += ",tb3.J301801 as tb3_J301801"
        rtn += ",tb3.J301802 as tb3_J301802"
        rtn += ",tb3.J301803 as tb3_J301803"
        rtn += ",tb3.J301804 as tb3_J301804"
        rtn += ",tb3.J301805 as tb3_J301805"
        rtn += ",tb3.J301806 as tb3_J301806"
        rtn += ",tb3.J301807 as tb3_J301807"
        rtn += ",tb3.J301808 as tb3_J301808"
        rtn += ",tb3.J301809 as tb3_J301809"
        rtn += ",tb3.J301001 as tb3_J301001"
        rtn += ",tb3.J301002 as tb3_J301002"
        rtn += ",tb3.J301003 as tb3_J301003"
        rtn += ",tb3.J301004 as tb3_J301004"
        rtn += ",tb3.J301005 as tb3_J301005"
        rtn += ",tb3.J301006 as tb3_J301006"
        rtn += ",tb3.J301007 as tb3_J301007"
        rtn += ",tb3.J301008 as tb3_J301008"
        rtn += ",tb3.J301009 as tb3_J301009"
        rtn += ",tb3.J301901 as tb3_J301901"
        rtn += ",tb3.J301902 as tb3_J301902"
        rtn += ",tb3.J301903 as tb3_J301903"
        rtn += ",tb3.J301904 as tb3_J301904"
        rtn += ",tb3.J301905 as tb3_J301905"
        rtn += ",tb3.J301906 as tb3_J301906"
        rtn += ",tb3.J301907 as tb3_J301907"
        rtn += ",tb3.J301908 as tb3_J301908"
        rtn += ",tb3.J301909 as tb3_J301909"
        rtn += ",tb4.J401101 as tb4_J401101"
        rtn += ",tb4.J401102 as tb4_J401102"
        rtn += ",tb4.J401103 as tb4_J401103"
        rtn += ",tb4.J401104 as tb4_J401104"
        rtn += ",tb4.J401105 as tb4_J401105"
        rtn += ",tb4.J401106 as tb4_J401106"
        rtn += ",tb4.J401107 as tb4_J401107"
        rtn += ",tb4.J401108 as tb4_J401108"
        rtn += ",tb4.J401109 as tb4_J401109"
        rtn += ",tb4.J401201 as tb4_J401201"
        rtn += ",tb4.J401202 as tb4_J401202"
        rtn += ",tb4.J401203 as tb4_J401203"
        rtn += ",tb4.J401204 as tb4_J401204"
        rtn += ",tb4.J401205 as tb4_J401205"
        rtn += ",tb4.J401206 as tb4_J401206"
        rtn += ",tb4.J401207 as tb4_J401207"
        rtn += ",tb4.J401208 as tb4_J401208"
        rtn += ",tb4.J401209 as tb4_J401209"
        rtn += ",tb4.J401301 as tb4_J401301"
        rtn += ",tb4.J401302 as tb4_J401302"
        rtn += ",tb4.J401303 as tb4_J401303"
        rtn += ",tb4.J401304 as tb4_J401304"
        rtn += ",tb4.J401305 as tb4_J401305"
        rtn += ",tb4.J401306 as tb4_J401306"
        rtn += ",tb4.J401307 as tb4_J401307"
        rtn += ",tb4.J401308 as tb4_J401308"
        rtn += ",tb4.J401309 as tb4_J401309"
        rtn += ",tb4.J401401 as tb4_J401401"
        rtn += ",tb4.J401402 as tb4_J401402"
        rtn += ",tb4.J401403 as tb4_J401403"
        rtn += ",tb4.J401404 as tb4_J401404"
        rtn += ",tb4.J401405 as tb4_J401405"
        rtn += ",tb4.J401406 as tb4_J401406"
        rtn += ",tb4.J401407 as tb4_J401407"
        rtn += ",tb4.J401408 as tb4_J401408"
        rtn += ",tb4.J401409 as tb4_J401409"
        rtn += ",tb4.J401501 as tb4_J401501"
        rtn += ",tb4.J401502 as tb4_J401502"
        rtn += ",tb4.J401503 as tb4_J401503"
        rtn += ",tb4.J401504 as tb4_J401504"
        rtn += ",tb4.J401505 as tb4_J401505"
        rtn += ",tb4.J401506 as tb4_J401506"
        rtn += ",tb4.J401507 as tb4_J401507"
        rtn += ",tb4.J401508 as tb4_J401508"
        rtn += ",tb4.J401509 as tb4_J401509"
        rtn += ",tb4.J401701 as tb4_J401701"
        rtn += ",tb4.J401702 as tb4_J401702"
        rtn += ",tb4.J401703 as tb4_J401703"
        rtn += ",tb4.J401704 as tb4_J401704"
        rtn += ",tb4.J401705 as tb4_J401705"
        rtn += ",tb4.J401706 as tb4_J401706"
        rtn += ",tb4.J401707 as tb4_J401707"
        rtn += ",tb4.J401708 as tb4_J401708"
        rtn += ",tb4.J401709 as tb4_J401709"
        rtn += ",tb4.J401801 as tb4_J401801"
        rtn += ",tb4.J401802 as tb4_J401802"
        rtn += ",tb4.J401803 as tb4_J401803"
        rtn += ",tb4.J401804 as tb4_J401804"
        rtn += ",tb4.J401805 as tb4_J401805"
        rtn += ",tb4.J401806 as tb4_J401806"
        rtn += ",tb4.J401807 as tb4_J401807"
        rtn += ",tb4.J401808 as tb4_J401808"
        rtn += ",tb4.J401809 as tb4_J401809"
        rtn += ",tb4.J401001 as tb4_J401001"
        rtn += ",tb4.J401002 as tb4_J401002"
        rtn += ",tb4.J401003 as tb4_J401003"
        rtn += ",tb4.J401004 as tb4_J401004"
        rtn += ",tb4.J401005 as tb4_J401005"
        rtn += ",tb4.J401006 as tb4_J401006"
        rtn += ",tb4.J401007 as tb4_J401007"
        rtn += ",tb4.J401008 as tb4_J401008"
        rtn += ",tb4.J401009 as tb4_J401009"
        rtn += ",tb4.J401901 as tb4_J401901"
        rtn += ",tb4.J401902 as tb4_J401902"
        rtn += ",tb4.J401903 as tb4_J401903"
        rtn += ",tb4.J401904 as tb4_J401904"
        rtn += ",tb4.J401905 as tb4_J401905"
        rtn += ",tb4.J401906 as tb4_J401906"
        rtn += ",tb4.J401907 as tb4_J401907"
        rtn += ",tb4.J401908 as tb4_J401908"
        rtn += ",tb4.J401909 as tb4_J401909"
        ' Correlated scalar subquery on the row's TCD and HCD; a missing master row gives NULL,
        ' and more than one matching row makes the database raise an error, as with any scalar
        ' subquery.
        rtn += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' Each lookup reads one column of the JISY08KF732 row with this row's NENDO, TCD and HCD
        ' and the escaped gskbn1 as KBN; if no row matches, the column is NULL, and if several
        ' match, the query fails.
        rtn += ",(select J1501 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1501"
        rtn += ",(select J1502 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1502"
        rtn += ",(select J1503 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1503"
        rtn += ",(select J1504 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1504"
        rtn += ",(select J1505 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1505"
        rtn += ",(select J1506 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1506"
        rtn += ",(select J1508 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1508"
        rtn += ",(select J1509 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1509"
        ' The lookups are listed in the order J15, J35, J25, J45; the J15 and J25 groups leave out
        ' 07, and the J35 and J45 groups leave out 06 and 07.
        rtn += ",(select J3501 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3501"
        rtn += ",(select J3502 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3502"
        rtn += ",(select J3503 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3503"
        rtn += ",(select J3504 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3504"
        rtn += ",(select J3505 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3505"
        rtn += ",(select J3508 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3508"
        rtn += ",(select J3509 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3509"
        rtn += ",(select J2501 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2501"
        rtn += ",(select J2502 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2502"
        rtn += ",(select J2503 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2503"
        rtn += ",(select J2504 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2504"
        rtn += ",(select J2505 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2505"
        rtn += ",(select J2506 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2506"
        rtn += ",(select J2508 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2508"
        rtn += ",(select J2509 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2509"
        rtn += ",(select J4501 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4501"
        rtn += ",(select J4502 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4502"
        rtn += ",(select J4503 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4503"
        rtn += ",(select J4504 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4504"
        rtn += ",(select J4505 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4505"
        rtn += ",(select J4508 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4508"
        rtn += ",(select J4509 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4509"
        ' Read from the same JISY08KF732 row as the lookups above.
        rtn += ",(select J0151 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J0151"

        ' These eleven columns do not come from the database: each is the text cm.GetWareki
        ' returns for CStr of a date, with spaces removed, placed in the query as a quoted
        ' literal, so every row carries the same values.
        rtn += ",'" + cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki"
        ' DateAdd with interval yyyy shifts whole years; a gﾈﾝﾄﾞ of 2023-04-01 gives 2024-04-01
        ' here and 2018-04-01 for Wareki05, and a February 29 base moves to February 28 in a
        ' non-leap year.
        rtn += ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 1, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki1"
        rtn += ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 2, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki2"
        rtn += ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 3, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki3"
        rtn += ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 4, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki4"
        rtn += ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 5, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki5"
        rtn += ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki01"
        rtn += ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki02"
        rtn += ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -3, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki03"
        rtn += ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -4, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki04"
        rtn += ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -5, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki05"

        ' hm1 and tm1 come from left joins, so these columns are NULL when no master row exists,
        ' while the base row is still returned.
        rtn += ", hm1.TNM as hm1_TNM"
        rtn += ", hm1.HNM as hm1_HNM"
        rtn += ", tm1.TNM as tm1_TNM"
        ' Uses the older code when one is set: oldhcd 45 gives '045', while oldhcd 0 or NULL falls
        ' through to hcd, so hcd 7 gives '007'; FM drops the leading blank that to_char keeps for
        ' the sign.
        rtn += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' From the jm1 derived table; NULL when no 状況F row with DIV 'J' matches the key.
        rtn += ", jm1.印刷F as jm1_印刷F"
        rtn += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' to_char keeps only the time of day in 24-hour form, such as 13:05:09.
        rtn += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE to EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ
        ' and stuki, in that order.
        rtn += ", gm1.GENGO as gm1_GENGO"
        rtn += ", gm1.SDATE as gm1_SDATE"
        rtn += ", gm2.GENGO as gm2_GENGO"
        rtn += ", gm2.SDATE as gm2_SDATE"
        rtn += ", gm3.GENGO as gm3_GENGO"
        rtn += ", gm3.SDATE as gm3_SDATE"

        ' HCD 1 to 299, 0 or 999 takes three months off gﾈﾝｹﾞﾂ and any other HCD takes two; with
        ' gﾈﾝｹﾞﾂ 2024-05-01, HCD 150 gives 2024-02-01 and HCD 300 gives 2024-03-01. IIf works out
        ' both DateAdd calls and returns Object, so CDate turns the chosen one back into a Date.
        Dim datestuki As Date = CDate(IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' CStr uses the current culture's short date pattern, so the report gets stuki as text in
        ' that pattern, not as a date.
        rtn += ",'" & CStr(datestuki) & "' as stuki"

        'タイトル
        Select Case gskbn1
            ' The ten codes 7311 to 7319 and 731A each set both title columns to fixed text.
            Case "7311"
                rtn += ",'様式第７－３（その１－１）附表' as 様式名"
                rtn += ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7312"
                rtn += ",'様式第７－３（その１－２）附表' as 様式名"
                rtn += ",'（国保組合従来分（平成28年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7313"
                rtn += ",'様式第７－３（その１－３）附表' as 様式名"
                rtn += ",'（国保組合従来分（平成29年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7314"
                rtn += ",'様式第７－３（その１－４）附表' as 様式名"
                rtn += ",'（国保組合従来分（平成30年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7315"
                rtn += ",'様式第７－３（その１－５）附表' as 様式名"
                rtn += ",'（国保組合従来分（令和１年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7316"
                rtn += ",'様式第７－３（その１－６）附表' as 様式名"
                rtn += ",'（国保組合従来分（令和２年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7317"
                rtn += ",'様式第７－３（その１－７）附表' as 様式名"
                rtn += ",'（国保組合従来分（令和３年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7318"
                rtn += ",'様式第７－３（その１－８）附表' as 様式名"
                rtn += ",'（国保組合従来分（令和４年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7319"
                rtn += ",'様式第７－３（その１－９）附表' as 様式名"
                rtn += ",'（国保組合従来分（令和５年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "731A"
                rtn += ",'様式第７－３（その１－１０）附表' as 様式名"
                rtn += ",'（国保組合従来分（令和６年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            ' Any other code still produces both columns as empty strings, so the report's field
            ' list stays the same whatever gskbn1 holds.
            Case Else
                rtn += ",'' as 様式名"
                rtn += ",'' as 対象年度"
        End Select

        ' The inner joins keep only NENDO, TCD and HCD combinations found in all four JISYFINP
        ' tables; a key missing from any one of them removes that row from the report.
        rtn += " from JISYFINP1 as tb1"
        rtn += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        rtn += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        rtn += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' A missing master row leaves its columns NULL instead of removing the base row.
        rtn += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        rtn += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column reduces 状況F to distinct rows. The DIV = 'J' test sits
        ' in the ON clause, so keys without a 'J' row still appear with NULL status, and a key
        ' with several distinct 'J' rows appears once per row.
        rtn += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The GENGO joins have no condition on tb1, so the same period row is attached to every
        ' result row. Comparing yyyyMMdd text follows date order when SDATE and EDATE hold the
        ' same eight-digit form, and a date covered by two periods repeats every result row once
        ' per period.
        rtn += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        rtn += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        rtn += " left join GENGO as gm3 on gm3.SDATE <= '" & datestuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & datestuki.ToString("yyyyMMdd") & "'"

        ' There is no HCD condition, so every HCD under the session's TCD for that year is
        ' returned. NENDO is compared with CStr of gﾈﾝﾄﾞ, which is text in the current culture's
        ' date format, and TCD is appended as an unquoted number.
        rtn += "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Sorting by hcd sets the order in which the report receives rows.
        rtn += " order by tb1.hcd"

        rtn += ";"

        Return rtn
    End Function

    ''' <summary>
    ''' Writes an alert script straight into the response. JavaScriptStringEncode escapes quotes,
    ''' backslashes and line breaks in each part so they stay inside the single-quoted literal, and
    ''' the \n written between the parts becomes a line break in the alert, so the caller's label
    ''' appears above the message.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim buf As String
        buf = "<script language=javascript>"
        buf = buf & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        buf = buf & "</script>"
        Response.Write(buf)
        Exit Sub
    End Sub


End Class
