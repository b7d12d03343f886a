' Serves a read-only PDF report. On load, the page takes its selection values from the session,
' builds one SQL query over the four JISYFINP tables and several lookup tables, runs it through an
' ODBC wrapper and sends the rendered RDLC report back as the whole response. Page_Load drives
' everything and must copy the session values into the g fields before calling Sql_Select_Set,
' because the query text is built from those fields. Only the first result table is bound, under
' the data source name DataSet1, so the report's fields must match the column aliases the query
' produces. Errors are shown through JMsgBox as a browser alert, while the ThreadAbortException
' raised when the response is deliberately ended is caught and ignored.
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc

''' <summary>
''' The page has no event handlers other than Load; ReportViewer1 is used only to render the report
''' to bytes, not shown interactively. The markup of the page reaches the browser only when an error
''' stops the PDF path before the response is ended.
''' </summary>
Public Class J07033F印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Every g field is reassigned from the session object at the start of each Page_Load. Because
    ''' a new page instance handles each request, nothing here carries over between requests.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Used as the TCD filter in the WHERE clause and as the two-digit prefecture part of gchkkey.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Chooses how many months Sql_Select_Set steps back from gﾈﾝｹﾞﾂ: 3 months for values 0, 1 to
    ''' 299 or 999, and 2 months for every other value.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Base date for the sdate calculation and for the gm2 era lookup; only its year and month
    ''' appear in gchkkey.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Drives the gm1 era lookup and the tb1.NENDO filter; only its year appears in gchkkey.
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
    ''' <summary>
    ''' A fixed-layout text key assembled in Page_Load; see there for a worked example of its
    ''' format.
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' Declared with upper bound 8, so it holds nine elements, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon                         '共通クラス
    Dim pm As New ClsCommon.Param_Struct            'パラメタクラス

    ''' <summary>
    ''' ページロード時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッション情報の無い時はログイン画面へ戻る
        If Session("Param") Is Nothing Then
            ' Response.Redirect with a single argument ends the request by raising
            ' ThreadAbortException. The field copies below therefore never run against a missing
            ' session object. Because this call sits outside the Try, the abort is left to ASP.NET
            ' rather than to the empty handler further down.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Session("Param") is typed as Object, so this assignment relies on an implicit
            ' conversion to the parameter type; a different object type stored under that key
            ' would fail here with an unhandled cast error.
            pm = Session("Param")
        End If

        ' Copying into fields lets Sql_Select_Set read the selection values without touching the
        ' session again; all of these copies must finish before the SQL is built a few lines
        ' below.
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
        ' Concatenates five fixed-width parts. For example, gﾈﾝﾄﾞ 2023-04-01, gﾈﾝｹﾞﾂ 2023-06-01,
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 5, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 12 and gdiv 3 give "2023" & "202306" & "05" & "012" &
        ' "03" = "20232023060501203", 17 characters. The d2 and d3 formats pad only to a minimum
        ' width, so a prefecture value of 100 or an insurer value of 1000 lengthens the key and
        ' shifts every later part.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim rpath As String
        ' MapPath turns the application's virtual root into its physical folder, so the .rdlc file
        ' is expected directly in the application root, next to the deployed pages.
        rpath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        'データ抽出開始
        Dim odbc As New OdbcDbIf
        ' The DataSet created here is replaced by the object that ExecuteSql3 returns; its own
        ' name plays no part in binding, only rds.Name does.
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource
        Dim sqlstr As String
        ' The query text is built before the Try. An exception while building it therefore skips
        ' both the JMsgBox handler and the Disconnect call in Finally.
        sqlstr = Sql_Select_Set()
        Try
            ' Any failure to connect falls to the general Catch and is reported as an alert;
            ' Finally still calls Disconnect afterwards.
            odbc.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            ' The whole result is loaded into memory at once, and an empty result still renders a
            ' report with no detail rows.
            ds = odbc.ExecuteSql3(sqlstr, -1)

            'レポートビューアーの設定
            ReportViewer1.Reset()
            ' Reset is called first so the viewer holds no earlier report definition or data
            ' source when this path and the data source are set.
            ReportViewer1.LocalReport.ReportPath = rpath & "J07033F印.rdlc"
            ' A ReportDataSource is matched to the report definition by name, so this must equal
            ' the dataset name declared inside J07033F印.rdlc, or rendering fails.
            rds.Name = "DataSet1"
            ' Only the first table is bound. Every alias in Sql_Select_Set, such as tb1_J101101,
            ' hm1_TNM or stuki, is a field name the report can refer to, so renaming an alias
            ' breaks the matching report expression.
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'PDF表示に変換
            Dim byteView As Byte()
            ' The six Nothing arguments take the default device settings and ignore the mime type,
            ' encoding, file name extension, stream list and warnings that Render can hand back;
            ' the whole PDF comes back as one byte array.
            byteView = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Setting the content type before writing makes the browser treat the body as a PDF
            ' document rather than HTML.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(byteView)
            ' Response.End normally raises ThreadAbortException, so the two cleanup lines below
            ' are skipped in that case. The empty handler stops that expected abort from being
            ' shown as an error, and Finally still runs.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Reports the exception text as an alert. The page then continues its normal
            ' rendering, so the script appears ahead of the page markup in the same response.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, on the ThreadAbortException from Response.End, and on any other
            ' error raised inside the Try.
            odbc.Disconnect()
        End Try
    End Sub

    '帳票データ抽出用ＳＥＬＥＣＴ文生成
    Private Function Sql_Select_Set() As String
        ' Builds the whole statement as one string. Each selected column gets an alias made of its
        ' table prefix and column name, so columns with the same name from different tables stay
        ' distinct in the DataTable handed to the report.
        Dim w_sql As String = ""

        ' The order of the select list is free: the report binds by alias name, not by position.
        w_sql = "select "
        ' NENDO, TCD and HCD are the key shared by all four JISYFINP tables and by every
        ' correlated subquery below; only tb1's copies are selected.
        w_sql = w_sql & " tb1.TCD as tb1_TCD"
        w_sql = w_sql & ",tb1.HCD as tb1_HCD"
        w_sql = w_sql & ",tb1.NENDO as tb1_NENDO"
        ' Each tb1 block lists nine columns, suffixes 01 through 09, for one middle digit. The
        ' blocks run through digits 1 to 8, then 0, then 9.
        w_sql = w_sql & ",tb1.J101101 as tb1_J101101"
        w_sql = w_sql & ",tb1.J101102 as tb1_J101102"
        w_sql = w_sql & ",tb1.J101103 as tb1_J101103"
        w_sql = w_sql & ",tb1.J101104 as tb1_J101104"
        w_sql = w_sql & ",tb1.J101105 as tb1_J101105"
        w_sql = w_sql & ",tb1.J101106 as tb1_J101106"
        w_sql = w_sql & ",tb1.J101107 as tb1_J101107"
        w_sql = w_sql & ",tb1.J101108 as tb1_J101108"
        w_sql = w_sql & ",tb1.J101109 as tb1_J101109"

        w_sql = w_sql & ",tb1.J101201 as tb1_J101201"
        w_sql = w_sql & ",tb1.J101202 as tb1_J101202"
        w_sql = w_sql & ",tb1.J101203 as tb1_J101203"
        w_sql = w_sql & ",tb1.J101204 as tb1_J101204"
        w_sql = w_sql & ",tb1.J101205 as tb1_J101205"
        w_sql = w_sql & ",tb1.J101206 as tb1_J101206"
        w_sql = w_sql & ",tb1.J101207 as tb1_J101207"
        w_sql = w_sql & ",tb1.J101208 as tb1_J101208"
        w_sql = w_sql & ",tb1.J101209 as tb1_J101209"

        w_sql = w_sql & ",tb1.J101301 as tb1_J101301"
        w_sql = w_sql & ",tb1.J101302 as tb1_J101302"
        w_sql = w_sql & ",tb1.J101303 as tb1_J101303"
        w_sql = w_sql & ",tb1.J101304 as tb1_J101304"
        w_sql = w_sql & ",tb1.J101305 as tb1_J101305"
        w_sql = w_sql & ",tb1.J101306 as tb1_J101306"
        w_sql = w_sql & ",tb1.J101307 as tb1_J101307"
        w_sql = w_sql & ",tb1.J101308 as tb1_J101308"
        w_sql = w_sql & ",tb1.J101309 as tb1_J101309"

        w_sql = w_sql & ",tb1.J101401 as tb1_J101401"
        w_sql = w_sql & ",tb1.J101402 as tb1_J101402"
        w_sql = w_sql & ",tb1.J101403 as tb1_J101403"
        w_sql = w_sql & ",tb1.J101404 as tb1_J101404"
        w_sql = w_sql & ",tb1.J101405 as tb1_J101405"
        w_sql = w_sql & ",tb1.J101406 as tb1_J101406"
        w_sql = w_sql & ",tb1.J101407 as tb1_J101407"
        w_sql = w_sql & ",tb1.J101408 as tb1_J101408"
        w_sql = w_sql & ",tb1.J101409 as tb1_J101409"

        w_sql = w_sql & ",tb1.J101501 as tb1_J101501"
        w_sql = w_sql & ",tb1.J101502 as tb1_J101502"
        w_sql = w_sql & ",tb1.J101503 as tb1_J101503"
        w_sql = w_sql & ",tb1.J101504 as tb1_J101504"
        w_sql = w_sql & ",tb1.J101505 as tb1_J101505"
        w_sql = w_sql & ",tb1.J101506 as tb1_J101506"
        w_sql = w_sql & ",tb1.J101507 as tb1_J101507"
        w_sql = w_sql & ",tb1.J101508 as tb1_J101508"
        w_sql = w_sql & ",tb1.J101509 as tb1_J101509"

        w_sql = w_sql & ",tb1.J101601 as tb1_J101601"
        w_sql = w_sql & ",tb1.J101602 as tb1_J101602"
        w_sql = w_sql & ",tb1.J101603 as tb1_J101603"
        w_sql = w_sql & ",tb1.J101604 as tb1_J101604"
        w_sql = w_sql & ",tb1.J101605 as tb1_J101605"
        w_sql = w_sql & ",tb1.J101606 as tb1_J101606"
        w_sql = w_sql & ",tb1.J101607 as tb1_J101607"
        w_sql = w_sql & ",tb1.J101608 as tb1_J101608"
        w_sql = w_sql & ",tb1.J101609 as tb1_J101609"

        w_sql = w_sql & ",tb1.J101701 as tb1_J101701"
        w_sql = w_sql & ",tb1.J101702 as tb1_J101702"
        w_sql = w_sql & ",tb1.J101703 as tb1_J101703"
        w_sql = w_sql & ",tb1.J101704 as tb1_J101704"
        w_sql = w_sql & ",tb1.J101705 as tb1_J101705"
        w_sql = w_sql & ",tb1.J101706 as tb1_J101706"
        w_sql = w_sql & ",tb1.J101707 as tb1_J101707"
        w_sql = w_sql & ",tb1.J101708 as tb1_J101708"
        w_sql = w_sql & ",tb1.J101709 as tb1_J101709"

        w_sql = w_sql & ",tb1.J101801 as tb1_J101801"
        w_sql = w_sql & ",tb1.J101802 as tb1_J101802"
        w_sql = w_sql & ",tb1.J101803 as tb1_J101803"
        w_sql = w_sql & ",tb1.J101804 as tb1_J101804"
        w_sql = w_sql & ",tb1.J101805 as tb1_J101805"
        w_sql = w_sql & ",tb1.J101806 as tb1_J101806"
        w_sql = w_sql & ",tb1.J101807 as tb1_J101807"
        w_sql = w_sql & ",tb1.J101808 as tb1_J101808"
        w_sql = w_sql & ",tb1.J101809 as tb1_J101809"

        ' The 0 block is placed between the 8 and 9 blocks; its position has no effect on the
        ' result, since fields are looked up by alias.
        w_sql = w_sql & ",tb1.J101001 as tb1_J101001"
        w_sql = w_sql & ",tb1.J101002 as tb1_J101002"
        w_sql = w_sql & ",tb1.J101003 as tb1_J101003"
        w_sql = w_sql & ",tb1.J101004 as tb1_J101004"
        w_sql = w_sql & ",tb1.J101005 as tb1_J101005"
        w_sql = w_sql & ",tb1.J101006 as tb1_J101006"
        w_sql = w_sql & ",tb1.J101007 as tb1_J101007"
        w_sql = w_sql & ",tb1.J101008 as tb1_J101008"
        w_sql = w_sql & ",tb1.J101009 as tb1_J101009"

        w_sql = w_sql & ",tb1.J101901 as tb1_J101901"
        w_sql = w_sql & ",tb1.J101902 as tb1_J101902"
        w_sql = w_sql & ",tb1.J101903 as tb1_J101903"
        w_sql = w_sql & ",tb1.J101904 as tb1_J101904"
        w_sql = w_sql & ",tb1.J101905 as tb1_J101905"
        w_sql = w_sql & ",tb1.J101906 as tb1_J101906"
        w_sql = w_sql & ",tb1.J101907 as tb1_J101907"
        w_sql = w_sql & ",tb1.J101908 as tb1_J101908"
        w_sql = w_sql & ",tb1.J101909 as tb1_J101909"

        ' tb2 repeats tb1's layout exactly with the J2 prefix: nine blocks of nine columns in the
        ' same digit order.
        w_sql = w_sql & ",tb2.J201101 as tb2_J201101"
        w_sql = w_sql & ",tb2.J201102 as tb2_J201102"
        w_sql = w_sql & ",tb2.J201103 as tb2_J201103"
        w_sql = w_sql & ",tb2.J201104 as tb2_J201104"
        w_sql = w_sql & ",tb2.J201105 as tb2_J201105"
        w_sql = w_sql & ",tb2.J201106 as tb2_J201106"
        w_sql = w_sql & ",tb2.J201107 as tb2_J201107"
        w_sql = w_sql & ",tb2.J201108 as tb2_J201108"
        w_sql = w_sql & ",tb2.J201109 as tb2_J201109"

        w_sql = w_sql & ",tb2.J201201 as tb2_J201201"
        w_sql = w_sql & ",tb2.J201202 as tb2_J201202"
        w_sql = w_sql & ",tb2.J201203 as tb2_J201203"
        w_sql = w_sql & ",tb2.J201204 as tb2_J201204"
        w_sql = w_sql & ",tb2.J201205 as tb2_J201205"
        w_sql = w_sql & ",tb2.J201206 as tb2_J201206"
        w_sql = w_sql & ",tb2.J201207 as tb2_J201207"
        w_sql = w_sql & ",tb2.J201208 as tb2_J201208"
        w_sql = w_sql & ",tb2.J201209 as tb2_J201209"

        w_sql = w_sql & ",tb2.J201301 as tb2_J201301"
        w_sql = w_sql & ",tb2.J201302 as tb2_J201302"
        w_sql = w_sql & ",tb2.J201303 as tb2_J201303"
        w_sql = w_sql & ",tb2.J201304 as tb2_J201304"
        w_sql = w_sql & ",tb2.J201305 as tb2_J201305"
        w_sql = w_sql & ",tb2.J201306 as tb2_J201306"
        w_sql = w_sql & ",tb2.J201307 as tb2_J201307"
        w_sql = w_sql & ",tb2.J201308 as tb2_J201308"
        w_sql = w_sql & ",tb2.J201309 as tb2_J201309"

        w_sql = w_sql & ",tb2.J201401 as tb2_J201401"
        w_sql = w_sql & ",tb2.J201402 as tb2_J201402"
        w_sql = w_sql & ",tb2.J201403 as tb2_J201403"
        w_sql = w_sql & ",tb2.J201404 as tb2_J201404"
        w_sql = w_sql & ",tb2.J201405 as tb2_J201405"
        w_sql = w_sql & ",tb2.J201406 as tb2_J201406"
        w_sql = w_sql & ",tb2.J201407 as tb2_J201407"
        w_sql = w_sql & ",tb2.J201408 as tb2_J201408"
        w_sql = w_sql & ",tb2.J201409 as tb2_J201409"

        w_sql = w_sql & ",tb2.J201501 as tb2_J201501"
        w_sql = w_sql & ",tb2.J201502 as tb2_J201502"
        w_sql = w_sql & ",tb2.J201503 as tb2_J201503"
        w_sql = w_sql & ",tb2.J201504 as tb2_J201504"
        w_sql = w_sql & ",tb2.J201505 as tb2_J201505"
        w_sql = w_sql & ",tb2.J201506 as tb2_J201506"
        w_sql = w_sql & ",tb2.J201507 as tb2_J201507"
        w_sql = w_sql & ",tb2.J201508 as tb2_J201508"
        w_sql = w_sql & ",tb2.J201509 as tb2_J201509"

        w_sql = w_sql & ",tb2.J201601 as tb2_J201601"
        w_sql = w_sql & ",tb2.J201602 as tb2_J201602"
        w_sql = w_sql & ",tb2.J201603 as tb2_J201603"
        w_sql = w_sql & ",tb2.J201604 as tb2_J201604"
        w_sql = w_sql & ",tb2.J201605 as tb2_J201605"
        w_sql = w_sql & ",tb2.J201606 as tb2_J201606"
        w_sql = w_sql & ",tb2.J201607 as tb2_J201607"
        w_sql = w_sql & ",tb2.J201608 as tb2_J201608"
        w_sql = w_sql & ",tb2.J201609 as tb2_J201609"

        w_sql = w_sql & ",tb2.J201701 as tb2_J201701"
        w_sql = w_sql & ",tb2.J201702 as tb2_J201702"
        w_sql = w_sql & ",tb2.J201703 as tb2_J201703"
        w_sql = w_sql & ",tb2.J201704 as tb2_J201704"
        w_sql = w_sql & ",tb2.J201705 as tb2_J201705"
        w_sql = w_sql & ",tb2.J201706 as tb2_J201706"
        w_sql = w_sql & ",tb2.J201707 as tb2_J201707"
        w_sql = w_sql & ",tb2.J201708 as tb2_J201708"
        w_sql = w_sql & ",tb2.J201709 as tb2_J201709"

        w_sql = w_sql & ",tb2.J201801 as tb2_J201801"
        w_sql = w_sql & ",tb2.J201802 as tb2_J201802"
        w_sql = w_sql & ",tb2.J201803 as tb2_J201803"
        w_sql = w_sql & ",tb2.J201804 as tb2_J201804"
        w_sql = w_sql & ",tb2.J201805 as tb2_J201805"
        w_sql = w_sql & ",tb2.J201806 as tb2_J201806"
        w_sql = w_sql & ",tb2.J201807 as tb2_J201807"
        w_sql = w_sql & ",tb2.J201808 as tb2_J201808"
        w_sql = w_sql & ",tb2.J201809 as tb2_J201809"

        w_sql = w_sql & ",tb2.J201001 as tb2_J201001"
        w_sql = w_sql & ",tb2.J201002 as tb2_J201002"
        w_sql = w_sql & ",tb2.J201003 as tb2_J201003"
        w_sql = w_sql & ",tb2.J201004 as tb2_J201004"
        w_sql = w_sql & ",tb2.J201005 as tb2_J201005"
        w_sql = w_sql & ",tb2.J201006 as tb2_J201006"
        w_sql = w_sql & ",tb2.J201007 as tb2_J201007"
        w_sql = w_sql & ",tb2.J201008 as tb2_J201008"
        w_sql = w_sql & ",tb2.J201009 as tb2_J201009"

        w_sql = w_sql & ",tb2.J201901 as tb2_J201901"
        w_sql = w_sql & ",tb2.J201902 as tb2_J201902"
        w_sql = w_sql & ",tb2.J201903 as tb2_J201903"
        w_sql = w_sql & ",tb2.J201904 as tb2_J201904"
        w_sql = w_sql & ",tb2.J201905 as tb2_J201905"
        w_sql = w_sql & ",tb2.J201906 as tb2_J201906"
        w_sql = w_sql & ",tb2.J201907 as tb2_J201907"
        w_sql = w_sql & ",tb2.J201908 as tb2_J201908"
        w_sql = w_sql & ",tb2.J201909 as tb2_J201909"

        ' tb3 follows the same pattern with the J3 prefix, but it has no J3016 block; the digit
        ' order is 1 to 5, then 7, 8, 0 and 9, giving eight blocks.
        w_sql = w_sql & ",tb3.J301101 as tb3_J301101"
        w_sql = w_sql & ",tb3.J301102 as tb3_J301102"
        w_sql = w_sql & ",tb3.J301103 as tb3_J301103"
        w_sql = w_sql & ",tb3.J301104 as tb3_J301104"
        w_sql = w_sql & ",tb3.J301105 as tb3_J301105"
        w_sql = w_sql & ",tb3.J301106 as tb3_J301106"
        w_sql = w_sql & ",tb3.J301107 as tb3_J301107"
        w_sql = w_sql & ",tb3.J301108 as tb3_J301108"
        w_sql = w_sql & ",tb3.J301109 as tb3_J301109"

        w_sql = w_sql & ",tb3.J301201 as tb3_J301201"
        w_sql = w_sql & ",tb3.J301202 as tb3_J301202"
        w_sql = w_sql & ",tb3.J301203 as tb3_J301203"
        w_sql = w_sql & ",tb3.J301204 as tb3_J301204"
        w_sql = w_sql & ",tb3.J301205 as tb3_J301205"
        w_sql = w_sql & ",tb3.J301206 as tb3_J301206"
        w_sql = w_sql & ",tb3.J301207 as tb3_J301207"
        w_sql = w_sql & ",tb3.J301208 as tb3_J301208"
        w_sql = w_sql & ",tb3.J301209 as tb3_J301209"

        w_sql = w_sql & ",tb3.J301301 as tb3_J301301"
        w_sql = w_sql & ",tb3.J301302 as tb3_J301302"
        w_sql = w_sql & ",tb3.J301303 as tb3_J301303"
        w_sql = w_sql & ",tb3.J301304 as tb3_J301304"
        w_sql = w_sql & ",tb3.J301305 as tb3_J301305"
        w_sql = w_sql & ",tb3.J301306 as tb3_J301306"
        w_sql = w_sql & ",tb3.J301307 as tb3_J301307"
        w_sql = w_sql & ",tb3.J301308 as tb3_J301308"
        w_sql = w_sql & ",tb3.J301309 as tb3_J301309"

        w_sql = w_sql & ",tb3.J301401 as tb3_J301401"
        w_sql = w_sql & ",tb3.J301402 as tb3_J301402"
        w_sql = w_sql & ",tb3.J301403 as tb3_J301403"
        w_sql = w_sql & ",tb3.J301404 as tb3_J301404"
        w_sql = w_sql & ",tb3.J301405 as tb3_J301405"
        w_sql = w_sql & ",tb3.J301406 as tb3_J301406"
        w_sql = w_sql & ",tb3.J301407 as tb3_J301407"
        w_sql = w_sql & ",tb3.J301408 as tb3_J301408"
        w_sql = w_sql & ",tb3.J301409 as tb3_J301409"

        w_sql = w_sql & ",tb3.J301501 as tb3_J301501"
        w_sql = w_sql & ",tb3.J301502 as tb3_J301502"
        w_sql = w_sql & ",tb3.J301503 as tb3_J301503"
        w_sql = w_sql & ",tb3.J301504 as tb3_J301504"
        w_sql = w_sql & ",tb3.J301505 as tb3_J301505"
        w_sql = w_sql & ",tb3.J301506 as tb3_J301506"
        w_sql = w_sql & ",tb3.J301507 as tb3_J301507"
        w_sql = w_sql & ",tb3.J301508 as tb3_J301508"
        w_sql = w_sql & ",tb3.J301509 as tb3_J301509"

        w_sql = w_sql & ",tb3.J301701 as tb3_J301701"
        w_sql = w_sql & ",tb3.J301702 as tb3_J301702"
        w_sql = w_sql & ",tb3.J301703 as tb3_J301703"
        w_sql = w_sql & ",tb3.J301704 as tb3_J301704"
        w_sql = w_sql & ",tb3.J301705 as tb3_J301705"
        w_sql = w_sql & ",tb3.J301706 as tb3_J301706"
        w_sql = w_sql & ",tb3.J301707 as tb3_J301707"
        w_sql = w_sql & ",tb3.J301708 as tb3_J301708"
        w_sql = w_sql & ",tb3.J301709 as tb3_J301709"

        w_sql = w_sql & ",tb3.J301801 as tb3_J301801"
        w_sql = w_sql & ",tb3.J301802 as tb3_J301802"
        w_sql = w_sql & ",tb3.J301803 as tb3_J301803"
        w_sql = w_sql & ",tb3.J301804 as tb3_J301804"
        w_sql = w_sql & ",tb3.J301805 as tb3_J301805"
        w_sql = w_sql & ",tb3.J301806 as tb3_J301806"
        w_sql = w_sql & ",tb3.J301807 as tb3_J301807"
        w_sql = w_sql & ",tb3.J301808 as tb3_J301808"
        w_sql = w_sql & ",tb3.J301809 as tb3_J301809"

        w_sql = w_sql & ",tb3.J301001 as tb3_J301001"
        w_sql = w_sql & ",tb3.J301002 as tb3_J301002"
        w_sql = w_sql & ",tb3.J301003 as tb3_J301003"
        w_sql = w_sql & ",tb3.J301004 as tb3_J301004"
        w_sql = w_sql & ",tb3.J301005 as tb3_J301005"
        w_sql = w_sql & ",tb3.J301006 as tb3_J301006"
        w_sql = w_sql & ",tb3.J301007 as tb3_J301007"
        w_sql = w_sql & ",tb3.J301008 as tb3_J301008"
        w_sql = w_sql & ",tb3.J301009 as tb3_J301009"

        w_sql = w_sql & ",tb3.J301901 as tb3_J301901"
        w_sql = w_sql & ",tb3.J301902 as tb3_J301902"
        w_sql = w_sql & ",tb3.J301903 as tb3_J301903"
        w_sql = w_sql & ",tb3.J301904 as tb3_J301904"
        w_sql = w_sql & ",tb3.J301905 as tb3_J301905"
        w_sql = w_sql & ",tb3.J301906 as tb3_J301906"
        w_sql = w_sql & ",tb3.J301907 as tb3_J301907"
        w_sql = w_sql & ",tb3.J301908 as tb3_J301908"
        w_sql = w_sql & ",tb3.J301909 as tb3_J301909"

        ' tb4 matches tb3's layout with the J4 prefix, also without a 6 block.
        w_sql = w_sql & ",tb4.J401101 as tb4_J401101"
        w_sql = w_sql & ",tb4.J401102 as tb4_J401102"
        w_sql = w_sql & ",tb4.J401103 as tb4_J401103"
        w_sql = w_sql & ",tb4.J401104 as tb4_J401104"
        w_sql = w_sql & ",tb4.J401105 as tb4_J401105"
        w_sql = w_sql & ",tb4.J401106 as tb4_J401106"
        w_sql = w_sql & ",tb4.J401107 as tb4_J401107"
        w_sql = w_sql & ",tb4.J401108 as tb4_J401108"
        w_sql = w_sql & ",tb4.J401109 as tb4_J401109"

        w_sql = w_sql & ",tb4.J401201 as tb4_J401201"
        w_sql = w_sql & ",tb4.J401202 as tb4_J401202"
        w_sql = w_sql & ",tb4.J401203 as tb4_J401203"
        w_sql = w_sql & ",tb4.J401204 as tb4_J401204"
        w_sql = w_sql & ",tb4.J401205 as tb4_J401205"
        w_sql = w_sql & ",tb4.J401206 as tb4_J401206"
        w_sql = w_sql & ",tb4.J401207 as tb4_J401207"
        w_sql = w_sql & ",tb4.J401208 as tb4_J401208"
        w_sql = w_sql & ",tb4.J401209 as tb4_J401209"

        w_sql = w_sql & ",tb4.J401301 as tb4_J401301"
        w_sql = w_sql & ",tb4.J401302 as tb4_J401302"
        w_sql = w_sql & ",tb4.J401303 as tb4_J401303"
        w_sql = w_sql & ",tb4.J401304 as tb4_J401304"
        w_sql = w_sql & ",tb4.J401305 as tb4_J401305"
        w_sql = w_sql & ",tb4.J401306 as tb4_J401306"
        w_sql = w_sql & ",tb4.J401307 as tb4_J401307"
        w_sql = w_sql & ",tb4.J401308 as tb4_J401308"
        w_sql = w_sql & ",tb4.J401309 as tb4_J401309"

        w_sql = w_sql & ",tb4.J401401 as tb4_J401401"
        w_sql = w_sql & ",tb4.J401402 as tb4_J401402"
        w_sql = w_sql & ",tb4.J401403 as tb4_J401403"
        w_sql = w_sql & ",tb4.J401404 as tb4_J401404"
        w_sql = w_sql & ",tb4.J401405 as tb4_J401405"
        w_sql = w_sql & ",tb4.J401406 as tb4_J401406"
        w_sql = w_sql & ",tb4.J401407 as tb4_J401407"
        w_sql = w_sql & ",tb4.J401408 as tb4_J401408"
        w_sql = w_sql & ",tb4.J401409 as tb4_J401409"

        w_sql = w_sql & ",tb4.J401501 as tb4_J401501"
        w_sql = w_sql & ",tb4.J401502 as tb4_J401502"
        w_sql = w_sql & ",tb4.J401503 as tb4_J401503"
        w_sql = w_sql & ",tb4.J401504 as tb4_J401504"
        w_sql = w_sql & ",tb4.J401505 as tb4_J401505"
        w_sql = w_sql & ",tb4.J401506 as tb4_J401506"
        w_sql = w_sql & ",tb4.J401507 as tb4_J401507"
        w_sql = w_sql & ",tb4.J401508 as tb4_J401508"
        w_sql = w_sql & ",tb4.J401509 as tb4_J401509"

        w_sql = w_sql & ",tb4.J401701 as tb4_J401701"
        w_sql = w_sql & ",tb4.J401702 as tb4_J401702"
        w_sql = w_sql & ",tb4.J401703 as tb4_J401703"
        w_sql = w_sql & ",tb4.J401704 as tb4_J401704"
        w_sql = w_sql & ",tb4.J401705 as tb4_J401705"
        w_sql = w_sql & ",tb4.J401706 as tb4_J401706"
        w_sql = w_sql & ",tb4.J401707 as tb4_J401707"
        w_sql = w_sql & ",tb4.J401708 as tb4_J401708"
        w_sql = w_sql & ",tb4.J401709 as tb4_J401709"

        w_sql = w_sql & ",tb4.J401801 as tb4_J401801"
        w_sql = w_sql & ",tb4.J401802 as tb4_J401802"
        w_sql = w_sql & ",tb4.J401803 as tb4_J401803"
        w_sql = w_sql & ",tb4.J401804 as tb4_J401804"
        w_sql = w_sql & ",tb4.J401805 as tb4_J401805"
        w_sql = w_sql & ",tb4.J401806 as tb4_J401806"
        w_sql = w_sql & ",tb4.J401807 as tb4_J401807"
        w_sql = w_sql & ",tb4.J401808 as tb4_J401808"
        w_sql = w_sql & ",tb4.J401809 as tb4_J401809"

        w_sql = w_sql & ",tb4.J401001 as tb4_J401001"
        w_sql = w_sql & ",tb4.J401002 as tb4_J401002"
        w_sql = w_sql & ",tb4.J401003 as tb4_J401003"
        w_sql = w_sql & ",tb4.J401004 as tb4_J401004"
        w_sql = w_sql & ",tb4.J401005 as tb4_J401005"
        w_sql = w_sql & ",tb4.J401006 as tb4_J401006"
        w_sql = w_sql & ",tb4.J401007 as tb4_J401007"
        w_sql = w_sql & ",tb4.J401008 as tb4_J401008"
        w_sql = w_sql & ",tb4.J401009 as tb4_J401009"

        w_sql = w_sql & ",tb4.J401901 as tb4_J401901"
        w_sql = w_sql & ",tb4.J401902 as tb4_J401902"
        w_sql = w_sql & ",tb4.J401903 as tb4_J401903"
        w_sql = w_sql & ",tb4.J401904 as tb4_J401904"
        w_sql = w_sql & ",tb4.J401905 as tb4_J401905"
        w_sql = w_sql & ",tb4.J401906 as tb4_J401906"
        w_sql = w_sql & ",tb4.J401907 as tb4_J401907"
        w_sql = w_sql & ",tb4.J401908 as tb4_J401908"
        w_sql = w_sql & ",tb4.J401909 as tb4_J401909"

        ' Each of these scalar subqueries fetches one column from JISY08F32C for the same NENDO,
        ' TCD and HCD as the tb1 row. No matching row yields NULL. More than one matching row
        ' makes the database reject the whole statement, since a scalar subquery may return at
        ' most one value. Unlike the tb columns, these aliases carry no table prefix.
        w_sql = w_sql & ",(select J1501 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J1501"

        w_sql = w_sql & ",(select J1502 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J1502"

        w_sql = w_sql & ",(select J1503 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J1503"

        w_sql = w_sql & ",(select J1504 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J1504"

        w_sql = w_sql & ",(select J1505 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J1505"

        w_sql = w_sql & ",(select J1506 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J1506"

        ' The J15 group selects suffixes 01 to 06, then 08 and 09; there is no J1507 subquery.
        w_sql = w_sql & ",(select J1508 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J1508"

        w_sql = w_sql & ",(select J1509 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J1509"

        ' The J35 group selects suffixes 01 to 05, then 08 and 09, with neither 06 nor 07; the J45
        ' group below follows the same set.
        w_sql = w_sql & ",(select J3501 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J3501"

        w_sql = w_sql & ",(select J3502 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J3502"

        w_sql = w_sql & ",(select J3503 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J3503"

        w_sql = w_sql & ",(select J3504 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J3504"

        w_sql = w_sql & ",(select J3505 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J3505"

        w_sql = w_sql & ",(select J3508 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J3508"

        w_sql = w_sql & ",(select J3509 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J3509"

        ' The J25 group uses the same suffixes as the J15 group, 01 to 06, 08 and 09, and is
        ' listed after the J35 group.
        w_sql = w_sql & ",(select J2501 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J2501"

        w_sql = w_sql & ",(select J2502 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J2502"

        w_sql = w_sql & ",(select J2503 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J2503"

        w_sql = w_sql & ",(select J2504 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J2504"

        w_sql = w_sql & ",(select J2505 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J2505"

        w_sql = w_sql & ",(select J2506 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J2506"

        w_sql = w_sql & ",(select J2508 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J2508"

        w_sql = w_sql & ",(select J2509 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J2509"

        ' The J45 group has the same suffixes as the J35 group: 01 to 05, 08 and 09.
        w_sql = w_sql & ",(select J4501 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J4501"

        w_sql = w_sql & ",(select J4502 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J4502"

        w_sql = w_sql & ",(select J4503 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J4503"

        w_sql = w_sql & ",(select J4504 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J4504"

        w_sql = w_sql & ",(select J4505 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J4505"

        w_sql = w_sql & ",(select J4508 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J4508"

        w_sql = w_sql & ",(select J4509 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J4509"

        ' J0151 is the single column of this group and ends the subquery list.
        w_sql = w_sql & ",(select J0151 from JISY08F32C where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD" & _
                        ") as J0151"

        ' hm1 and tm1 come from left joins, so these names are NULL when no master row exists for
        ' the insurer or the prefecture; the tb1 row is still returned.
        w_sql = w_sql & ", hm1.TNM as hm1_TNM"
        w_sql = w_sql & ", hm1.HNM as hm1_HNM"
        w_sql = w_sql & ", tm1.TNM as tm1_TNM"
        ' Shows the older code when one is set: oldhcd 7 gives '007', while oldhcd 0 falls back to
        ' hcd, so hcd 45 gives '045'. A NULL oldhcd fails the > 0 test and also falls back to hcd.
        ' The FM prefix stops to_char from adding its leading sign space, so the value is exactly
        ' three digits for codes below 1000.
        w_sql = w_sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The jm1 columns come from a left join, so they are NULL for tb1 rows that have no
        ' matching status row with DIV 'J'.
        w_sql = w_sql & ", jm1.印刷F as jm1_印刷F"

        w_sql = w_sql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is returned as text formatted HH24:MI:SS, so the report receives a string such
        ' as '14:05:09' rather than a time value.
        w_sql = w_sql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the era rows covering gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and sdate in that order; each
        ' pair is NULL when no GENGO row covers that date.
        w_sql = w_sql & ", gm1.GENGO as gm1_GENGO"
        w_sql = w_sql & ", gm1.SDATE as gm1_SDATE"
        w_sql = w_sql & ", gm2.GENGO as gm2_GENGO"
        w_sql = w_sql & ", gm2.SDATE as gm2_SDATE"
        w_sql = w_sql & ", gm3.GENGO as gm3_GENGO"
        w_sql = w_sql & ", gm3.SDATE as gm3_SDATE"

        ' In VB, And binds tighter than Or, so the test below reads as (1 to 299) or 0 or 999. IIf
        ' evaluates both DateAdd calls before choosing, and its Object result is converted back to
        ' Date. With gﾈﾝｹﾞﾂ 2023-06-01, insurer 150 gives 2023-03-01 and insurer 300 gives
        ' 2023-04-01.
        Dim sdate As Date
        '施術報告書の作成月分を取得（和暦が2箇所必要のため）
        sdate = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 _
                                        Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 _
                                        Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                                        DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        '対象年月
        w_sql = w_sql & ",'" & sdate & "' as stuki"

        'FROM
        w_sql = w_sql & " from JISYFINP1 as tb1"
        ' These are inner joins, so an HCD appears in the report only if JISYFINP2, 3 and 4 all
        ' hold a row with the same NENDO, TCD and HCD as JISYFINP1.
        w_sql = w_sql & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        w_sql = w_sql & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        w_sql = w_sql & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        'その他のマスタ等
        w_sql = w_sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' This join matches on TCD alone, so each tb1 row expects at most one prefecture row;
        ' several rows with the same TCD would repeat the tb1 row once per match.
        w_sql = w_sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' GROUP BY over every selected column collapses identical 状況F rows into one. Keeping
        ' DIV='J' in the ON clause rather than in WHERE preserves tb1 rows that have no status
        ' row. Two status rows for the same key with different values would still produce two
        ' output rows.
        w_sql = w_sql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Dates are compared as yyyyMMdd text. Fixed-width digit strings sort the same way as the
        ' dates they hold, so the range test works, provided SDATE and EDATE are stored in the
        ' same eight-digit form. Overlapping GENGO ranges would multiply the output rows.
        w_sql = w_sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' The same era lookup is made for gﾈﾝｹﾞﾂ, so a month that falls in a different era from
        ' gﾈﾝﾄﾞ gets its own era columns.
        w_sql = w_sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' The third lookup uses the stepped-back sdate, which can fall in an earlier era than
        ' gﾈﾝｹﾞﾂ when the two to three month step crosses an era start.
        w_sql = w_sql & " left join GENGO as gm3 on gm3.SDATE <= '" & sdate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sdate.ToString("yyyyMMdd") & "'"
        'WHERE
        w_sql = w_sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        'ORDER BY
        w_sql = w_sql & " order by tb1.hcd"

        ' The ORDER BY sorts rows by tb1.hcd, not by the hm1_hcd display code, so a row showing an
        ' old code keeps its place under its current code.
        w_sql = w_sql & ";"

        ' Returns the finished statement text; Page_Load passes it to ExecuteSql3 unchanged.
        Return w_sql
    End Function


    ''' <summary>
    ''' メッセージボックスの表示
    ''' </summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim msg As String

        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks in each part, so a
        ' message containing an apostrophe cannot end the single-quoted literal early. The \n
        ' between the parts is a plain backslash-n in VB, which the browser reads as a line break
        ' in the alert.
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"

        ' Writing directly to the response puts this script ahead of the page's own rendered
        ' markup; the alert still runs as the browser parses the response.
        Response.Write(msg)

    End Sub


End Class
