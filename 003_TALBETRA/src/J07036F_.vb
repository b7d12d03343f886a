' Builds a PDF of the J07036F印 local report for the year and codes kept in the session, and sends
' it back as the whole HTTP response. Page_Load copies the session Param_Struct into page fields.
' Sql_Select_Set then reads gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ from those fields, so
' they must be set before it is called. It builds one SELECT joining the four JISYFINP tables with
' master, status and GENGO lookups. The first result table feeds ReportViewer1, whose rendered
' bytes are written out. Failures other than the request abort reach the browser as an alert
' through JMsgBox, and the database connection is closed in Finally.
Imports System.Net.Mail
Imports Microsoft.Reporting.WebForms


''' <summary>
''' Code-behind page with no postback handling of its own; every request runs the full
''' query-and-render path in Page_Load.
''' </summary>
Public Class J07036F印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copied from the session on each load; the page fields live only for one request and are
    ''' refilled every time.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer    '登録基本設定項目
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer        '登録基本設定項目
    Dim gﾈﾝｹﾞﾂ As Date          '登録基本設定項目
    Dim gﾈﾝﾄﾞ As Date           '登録基本設定項目
    Dim gdiv As Integer                 '登録基本設定項目
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    ''' <summary>
    ''' Declared with upper bound 8, so it holds nine strings at indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' A fresh ClsCommon is created per page instance, before Page_Load runs.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as a new empty Param_Struct and is replaced by the session value in Page_Load when
    ''' one exists.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs the whole print on every load: check session, copy parameters, build SQL, query, bind
    ''' the report, render PDF, write bytes, end the response.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '☆//..ｾｯｼｮﾝ情報が取得できない場合はログインページへ遷移する>>
        If Session("Param") Is Nothing Then
            ' セッション情報がない場合はログインページへリダイレクト
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Response.Redirect with only a URL ends the request itself, so when the session is
            ' missing none of the code below runs and pm keeps its empty default only for the
            ' redirect.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        '☆//..<<ｾｯｼｮﾝ情報が取得できない場合はログインページへ遷移する

        guserid = pm.guserid
        ' These copies are what Sql_Select_Set reads; changing a value here changes the WHERE
        ' clause, the stuki column and the GENGO joins.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ        '登録基本設定項目
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ            '登録基本設定項目
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ              '登録基本設定項目
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                '登録基本設定項目
        gdiv = pm.gdiv                     '登録基本設定項目
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' Key layout is gﾈﾝﾄﾞ year (4 chars), gﾈﾝｹﾞﾂ year and month (6), gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to
        ' 2, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to 3 and gdiv padded to 2, giving 17 chars. For example codes 7,
        ' 45 and 1 become "07", "045" and "01". A value wider than its padding, such as 123 with
        ' d2, keeps all its digits and lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical folder of the application root, used to locate the .rdlc file, which must
        ' therefore sit in the application root folder.
        Dim hPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        ' Passed to JMsgBox as the first alert line so the message shows which routine failed.
        Const cFUNCTION_NAME As String = "Page_Load"
        Dim objDb As New OdbcDbIf
        ' Replaced by the DataSet that ExecuteSql3 returns; the name given here does not reach the
        ' report.
        Dim ds As New DataSet("DataSet1")
        ' The report reads its rows through this object once Name and Value are set below.
        Dim objrpt As ReportDataSource = New ReportDataSource

        'SELECT文文字列取得
        Dim sqlcmd As String = Sql_Select_Set()

        ' ThreadAbortException is caught before the general Exception clause; with the order
        ' reversed, the abort would reach JMsgBox as an error.
        Try
            ' Opened before the query. Finally disconnects on every path, including the abort
            ' raised by Response.End.
            objDb.Connect("kokuho", "kokuho", "kokuho", -1)

            ' The report uses only Tables(0) of the result. A query that matches no rows still
            ' renders, with an empty table.
            ds = objDb.ExecuteSql3(sqlcmd, -1)

            '----------------------------------------------------------
            'ローカルレポートを使う場合
            ReportViewer1.Reset()
            ' The file is found by name in the application root; renaming or moving the .rdlc
            ' requires changing this path.
            ReportViewer1.LocalReport.ReportPath = hPath & "J07036F印.rdlc"

            ' This name must equal the dataset name defined inside the .rdlc. Otherwise the report
            ' cannot find its data, the render fails, and the failure reaches the JMsgBox branch.
            objrpt.Name = "DataSet1"
            ' Column names in this table are the SQL aliases, such as tb1_J101101 or jm1_印刷F, and
            ' the report's fields bind to those names.
            objrpt.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(objrpt)

            ' The five trailing Nothing arguments discard the mime type, encoding, extension,
            ' stream list and warnings; the deviceInfo argument is also Nothing, so default PDF
            ' settings apply.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' With no Content-Disposition header, the browser receives the PDF for inline display.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            ' The DataTable has already been handed to the report and rendered, so the DataSet is
            ' no longer needed here.
            ds.Dispose()
            objrpt = Nothing

            ' Response.End stops the request by throwing ThreadAbortException. The empty Catch for
            ' that type absorbs it, so a normal finish is never shown to the user as an error
            ' through JMsgBox. Nothing after this line runs, so the dispose above has to
            ' stay before it. The page markup is never appended to the PDF bytes.
            Response.End()

        Catch ex As Threading.ThreadAbortException

        Catch ex As Exception
            ' Any failure in connect, query, report load or render ends here. The browser gets a
            ' script alert instead of a PDF, and the request then goes on to render the page
            ' markup.
            JMsgBox(cFUNCTION_NAME, ex.Message)
        Finally
            ' Runs for the normal end through Response.End, for errors, and for the abort, so the
            ' connection is closed on all three paths.
            objDb.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the full SELECT as one string. Each constant column is aliased with its table prefix
    ''' so that same-numbered columns from tb1 to tb4 stay distinct in the resulting DataTable.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim rtn As String = ""
        ' Set once from gﾈﾝｹﾞﾂ below. It feeds both the stuki output column and the gm3 GENGO
        ' join, so those two always use the same date.
        Dim stuki As Date

        ' The column list follows the same order for every table: suffix groups 1 to 8, then 0,
        ' then 9, each with items 01 to 09.
        rtn = "select "
        ' tb1 supplies both the row key and the values that every later join and subquery matches
        ' against.
        rtn = rtn + " tb1.TCD as tb1_TCD"
        rtn = rtn + ",tb1.HCD as tb1_HCD"
        rtn = rtn + ",tb1.NENDO as tb1_NENDO"
        rtn = rtn + ",tb1.J101101 as tb1_J101101"
        rtn = rtn + ",tb1.J101102 as tb1_J101102"
        rtn = rtn + ",tb1.J101103 as tb1_J101103"
        rtn = rtn + ",tb1.J101104 as tb1_J101104"
        rtn = rtn + ",tb1.J101105 as tb1_J101105"
        rtn = rtn + ",tb1.J101106 as tb1_J101106"
        rtn = rtn + ",tb1.J101107 as tb1_J101107"
        rtn = rtn + ",tb1.J101108 as tb1_J101108"
        rtn = rtn + ",tb1.J101109 as tb1_J101109"
        rtn = rtn + ",tb1.J101201 as tb1_J101201"
        rtn = rtn + ",tb1.J101202 as tb1_J101202"
        rtn = rtn + ",tb1.J101203 as tb1_J101203"
        rtn = rtn + ",tb1.J101204 as tb1_J101204"
        rtn = rtn + ",tb1.J101205 as tb1_J101205"
        rtn = rtn + ",tb1.J101206 as tb1_J101206"
        rtn = rtn + ",tb1.J101207 as tb1_J101207"
        rtn = rtn + ",tb1.J101208 as tb1_J101208"
        rtn = rtn + ",tb1.J101209 as tb1_J101209"
        rtn = rtn + ",tb1.J101301 as tb1_J101301"
        rtn = rtn + ",tb1.J101302 as tb1_J101302"
        rtn = rtn + ",tb1.J101303 as tb1_J101303"
        rtn = rtn + ",tb1.J101304 as tb1_J101304"
        rtn = rtn + ",tb1.J101305 as tb1_J101305"
        rtn = rtn + ",tb1.J101306 as tb1_J101306"
        rtn = rtn + ",tb1.J101307 as tb1_J101307"
        rtn = rtn + ",tb1.J101308 as tb1_J101308"
        rtn = rtn + ",tb1.J101309 as tb1_J101309"
        rtn = rtn + ",tb1.J101401 as tb1_J101401"
        rtn = rtn + ",tb1.J101402 as tb1_J101402"
        rtn = rtn + ",tb1.J101403 as tb1_J101403"
        rtn = rtn + ",tb1.J101404 as tb1_J101404"
        rtn = rtn + ",tb1.J101405 as tb1_J101405"
        rtn = rtn + ",tb1.J101406 as tb1_J101406"
        rtn = rtn + ",tb1.J101407 as tb1_J101407"
        rtn = rtn + ",tb1.J101408 as tb1_J101408"
        rtn = rtn + ",tb1.J101409 as tb1_J101409"
        rtn = rtn + ",tb1.J101501 as tb1_J101501"
        rtn = rtn + ",tb1.J101502 as tb1_J101502"
        rtn = rtn + ",tb1.J101503 as tb1_J101503"
        rtn = rtn + ",tb1.J101504 as tb1_J101504"
        rtn = rtn + ",tb1.J101505 as tb1_J101505"
        rtn = rtn + ",tb1.J101506 as tb1_J101506"
        rtn = rtn + ",tb1.J101507 as tb1_J101507"
        rtn = rtn + ",tb1.J101508 as tb1_J101508"
        rtn = rtn + ",tb1.J101509 as tb1_J101509"
        rtn = rtn + ",tb1.J101601 as tb1_J101601"
        rtn = rtn + ",tb1.J101602 as tb1_J101602"
        rtn = rtn + ",tb1.J101603 as tb1_J101603"
        rtn = rtn + ",tb1.J101604 as tb1_J101604"
        rtn = rtn + ",tb1.J101605 as tb1_J101605"
        rtn = rtn + ",tb1.J101606 as tb1_J101606"
        rtn = rtn + ",tb1.J101607 as tb1_J101607"
        rtn = rtn + ",tb1.J101608 as tb1_J101608"
        rtn = rtn + ",tb1.J101609 as tb1_J101609"
        rtn = rtn + ",tb1.J101701 as tb1_J101701"
        rtn = rtn + ",tb1.J101702 as tb1_J101702"
        rtn = rtn + ",tb1.J101703 as tb1_J101703"
        rtn = rtn + ",tb1.J101704 as tb1_J101704"
        rtn = rtn + ",tb1.J101705 as tb1_J101705"
        rtn = rtn + ",tb1.J101706 as tb1_J101706"
        rtn = rtn + ",tb1.J101707 as tb1_J101707"
        rtn = rtn + ",tb1.J101708 as tb1_J101708"
        rtn = rtn + ",tb1.J101709 as tb1_J101709"
        rtn = rtn + ",tb1.J101801 as tb1_J101801"
        rtn = rtn + ",tb1.J101802 as tb1_J101802"
        rtn = rtn + ",tb1.J101803 as tb1_J101803"
        rtn = rtn + ",tb1.J101804 as tb1_J101804"
        rtn = rtn + ",tb1.J101805 as tb1_J101805"
        rtn = rtn + ",tb1.J101806 as tb1_J101806"
        rtn = rtn + ",tb1.J101807 as tb1_J101807"
        rtn = rtn + ",tb1.J101808 as tb1_J101808"
        rtn = rtn + ",tb1.J101809 as tb1_J101809"
        rtn = rtn + ",tb1.J101001 as tb1_J101001"
        rtn = rtn + ",tb1.J101002 as tb1_J101002"
        rtn = rtn + ",tb1.J101003 as tb1_J101003"
        rtn = rtn + ",tb1.J101004 as tb1_J101004"
        rtn = rtn + ",tb1.J101005 as tb1_J101005"
        rtn = rtn + ",tb1.J101006 as tb1_J101006"
        rtn = rtn + ",tb1.J101007 as tb1_J101007"
        rtn = rtn + ",tb1.J101008 as tb1_J101008"
        rtn = rtn + ",tb1.J101009 as tb1_J101009"
        rtn = rtn + ",tb1.J101901 as tb1_J101901"
        rtn = rtn + ",tb1.J101902 as tb1_J101902"
        rtn = rtn + ",tb1.J101903 as tb1_J101903"
        rtn = rtn + ",tb1.J101904 as tb1_J101904"
        rtn = rtn + ",tb1.J101905 as tb1_J101905"
        rtn = rtn + ",tb1.J101906 as tb1_J101906"
        rtn = rtn + ",tb1.J101907 as tb1_J101907"
        rtn = rtn + ",tb1.J101908 as tb1_J101908"
        rtn = rtn + ",tb1.J101909 as tb1_J101909"

        ' tb2 repeats the tb1 group layout under its own prefix, including groups 6 and 0.
        rtn = rtn + ",tb2.J201101 as tb2_J201101"
        rtn = rtn + ",tb2.J201102 as tb2_J201102"
        rtn = rtn + ",tb2.J201103 as tb2_J201103"
        rtn = rtn + ",tb2.J201104 as tb2_J201104"
        rtn = rtn + ",tb2.J201105 as tb2_J201105"
        rtn = rtn + ",tb2.J201106 as tb2_J201106"
        rtn = rtn + ",tb2.J201107 as tb2_J201107"
        rtn = rtn + ",tb2.J201108 as tb2_J201108"
        rtn = rtn + ",tb2.J201109 as tb2_J201109"
        rtn = rtn + ",tb2.J201201 as tb2_J201201"
        rtn = rtn + ",tb2.J201202 as tb2_J201202"
        rtn = rtn + ",tb2.J201203 as tb2_J201203"
        rtn = rtn + ",tb2.J201204 as tb2_J201204"
        rtn = rtn + ",tb2.J201205 as tb2_J201205"
        rtn = rtn + ",tb2.J201206 as tb2_J201206"
        rtn = rtn + ",tb2.J201207 as tb2_J201207"
        rtn = rtn + ",tb2.J201208 as tb2_J201208"
        rtn = rtn + ",tb2.J201209 as tb2_J201209"
        rtn = rtn + ",tb2.J201301 as tb2_J201301"
        rtn = rtn + ",tb2.J201302 as tb2_J201302"
        rtn = rtn + ",tb2.J201303 as tb2_J201303"
        rtn = rtn + ",tb2.J201304 as tb2_J201304"
        rtn = rtn + ",tb2.J201305 as tb2_J201305"
        rtn = rtn + ",tb2.J201306 as tb2_J201306"
        rtn = rtn + ",tb2.J201307 as tb2_J201307"
        rtn = rtn + ",tb2.J201308 as tb2_J201308"
        rtn = rtn + ",tb2.J201309 as tb2_J201309"
        rtn = rtn + ",tb2.J201401 as tb2_J201401"
        rtn = rtn + ",tb2.J201402 as tb2_J201402"
        rtn = rtn + ",tb2.J201403 as tb2_J201403"
        rtn = rtn + ",tb2.J201404 as tb2_J201404"
        rtn = rtn + ",tb2.J201405 as tb2_J201405"
        rtn = rtn + ",tb2.J201406 as tb2_J201406"
        rtn = rtn + ",tb2.J201407 as tb2_J201407"
        rtn = rtn + ",tb2.J201408 as tb2_J201408"
        rtn = rtn + ",tb2.J201409 as tb2_J201409"
        rtn = rtn + ",tb2.J201501 as tb2_J201501"
        rtn = rtn + ",tb2.J201502 as tb2_J201502"
        rtn = rtn + ",tb2.J201503 as tb2_J201503"
        rtn = rtn + ",tb2.J201504 as tb2_J201504"
        rtn = rtn + ",tb2.J201505 as tb2_J201505"
        rtn = rtn + ",tb2.J201506 as tb2_J201506"
        rtn = rtn + ",tb2.J201507 as tb2_J201507"
        rtn = rtn + ",tb2.J201508 as tb2_J201508"
        rtn = rtn + ",tb2.J201509 as tb2_J201509"
        rtn = rtn + ",tb2.J201601 as tb2_J201601"
        rtn = rtn + ",tb2.J201602 as tb2_J201602"
        rtn = rtn + ",tb2.J201603 as tb2_J201603"
        rtn = rtn + ",tb2.J201604 as tb2_J201604"
        rtn = rtn + ",tb2.J201605 as tb2_J201605"
        rtn = rtn + ",tb2.J201606 as tb2_J201606"
        rtn = rtn + ",tb2.J201607 as tb2_J201607"
        rtn = rtn + ",tb2.J201608 as tb2_J201608"
        rtn = rtn + ",tb2.J201609 as tb2_J201609"
        rtn = rtn + ",tb2.J201701 as tb2_J201701"
        rtn = rtn + ",tb2.J201702 as tb2_J201702"
        rtn = rtn + ",tb2.J201703 as tb2_J201703"
        rtn = rtn + ",tb2.J201704 as tb2_J201704"
        rtn = rtn + ",tb2.J201705 as tb2_J201705"
        rtn = rtn + ",tb2.J201706 as tb2_J201706"
        rtn = rtn + ",tb2.J201707 as tb2_J201707"
        rtn = rtn + ",tb2.J201708 as tb2_J201708"
        rtn = rtn + ",tb2.J201709 as tb2_J201709"
        rtn = rtn + ",tb2.J201801 as tb2_J201801"
        rtn = rtn + ",tb2.J201802 as tb2_J201802"
        rtn = rtn + ",tb2.J201803 as tb2_J201803"
        rtn = rtn + ",tb2.J201804 as tb2_J201804"
        rtn = rtn + ",tb2.J201805 as tb2_J201805"
        rtn = rtn + ",tb2.J201806 as tb2_J201806"
        rtn = rtn + ",tb2.J201807 as tb2_J201807"
        rtn = rtn + ",tb2.J201808 as tb2_J201808"
        rtn = rtn + ",tb2.J201809 as tb2_J201809"
        rtn = rtn + ",tb2.J201001 as tb2_J201001"
        rtn = rtn + ",tb2.J201002 as tb2_J201002"
        rtn = rtn + ",tb2.J201003 as tb2_J201003"
        rtn = rtn + ",tb2.J201004 as tb2_J201004"
        rtn = rtn + ",tb2.J201005 as tb2_J201005"
        rtn = rtn + ",tb2.J201006 as tb2_J201006"
        rtn = rtn + ",tb2.J201007 as tb2_J201007"
        rtn = rtn + ",tb2.J201008 as tb2_J201008"
        rtn = rtn + ",tb2.J201009 as tb2_J201009"
        rtn = rtn + ",tb2.J201901 as tb2_J201901"
        rtn = rtn + ",tb2.J201902 as tb2_J201902"
        rtn = rtn + ",tb2.J201903 as tb2_J201903"
        rtn = rtn + ",tb2.J201904 as tb2_J201904"
        rtn = rtn + ",tb2.J201905 as tb2_J201905"
        rtn = rtn + ",tb2.J201906 as tb2_J201906"
        rtn = rtn + ",tb2.J201907 as tb2_J201907"
        rtn = rtn + ",tb2.J201908 as tb2_J201908"
        rtn = rtn + ",tb2.J201909 as tb2_J201909"

        ' tb3 has no 6 group: its list goes from 5 straight to 7.
        rtn = rtn + ",tb3.J301101 as tb3_J301101"
        rtn = rtn + ",tb3.J301102 as tb3_J301102"
        rtn = rtn + ",tb3.J301103 as tb3_J301103"
        rtn = rtn + ",tb3.J301104 as tb3_J301104"
        rtn = rtn + ",tb3.J301105 as tb3_J301105"
        rtn = rtn + ",tb3.J301106 as tb3_J301106"
        rtn = rtn + ",tb3.J301107 as tb3_J301107"
        rtn = rtn + ",tb3.J301108 as tb3_J301108"
        rtn = rtn + ",tb3.J301109 as tb3_J301109"
        rtn = rtn + ",tb3.J301201 as tb3_J301201"
        rtn = rtn + ",tb3.J301202 as tb3_J301202"
        rtn = rtn + ",tb3.J301203 as tb3_J301203"
        rtn = rtn + ",tb3.J301204 as tb3_J301204"
        rtn = rtn + ",tb3.J301205 as tb3_J301205"
        rtn = rtn + ",tb3.J301206 as tb3_J301206"
        rtn = rtn + ",tb3.J301207 as tb3_J301207"
        rtn = rtn + ",tb3.J301208 as tb3_J301208"
        rtn = rtn + ",tb3.J301209 as tb3_J301209"
        rtn = rtn + ",tb3.J301301 as tb3_J301301"
        rtn = rtn + ",tb3.J301302 as tb3_J301302"
        rtn = rtn + ",tb3.J301303 as tb3_J301303"
        rtn = rtn + ",tb3.J301304 as tb3_J301304"
        rtn = rtn + ",tb3.J301305 as tb3_J301305"
        rtn = rtn + ",tb3.J301306 as tb3_J301306"
        rtn = rtn + ",tb3.J301307 as tb3_J301307"
        rtn = rtn + ",tb3.J301308 as tb3_J301308"
        rtn = rtn + ",tb3.J301309 as tb3_J301309"
        rtn = rtn + ",tb3.J301401 as tb3_J301401"
        rtn = rtn + ",tb3.J301402 as tb3_J301402"
        rtn = rtn + ",tb3.J301403 as tb3_J301403"
        rtn = rtn + ",tb3.J301404 as tb3_J301404"
        rtn = rtn + ",tb3.J301405 as tb3_J301405"
        rtn = rtn + ",tb3.J301406 as tb3_J301406"
        rtn = rtn + ",tb3.J301407 as tb3_J301407"
        rtn = rtn + ",tb3.J301408 as tb3_J301408"
        rtn = rtn + ",tb3.J301409 as tb3_J301409"
        rtn = rtn + ",tb3.J301501 as tb3_J301501"
        rtn = rtn + ",tb3.J301502 as tb3_J301502"
        rtn = rtn + ",tb3.J301503 as tb3_J301503"
        rtn = rtn + ",tb3.J301504 as tb3_J301504"
        rtn = rtn + ",tb3.J301505 as tb3_J301505"
        rtn = rtn + ",tb3.J301506 as tb3_J301506"
        rtn = rtn + ",tb3.J301507 as tb3_J301507"
        rtn = rtn + ",tb3.J301508 as tb3_J301508"
        rtn = rtn + ",tb3.J301509 as tb3_J301509"
        rtn = rtn + ",tb3.J301701 as tb3_J301701"
        rtn = rtn + ",tb3.J301702 as tb3_J301702"
        rtn = rtn + ",tb3.J301703 as tb3_J301703"
        rtn = rtn + ",tb3.J301704 as tb3_J301704"
        rtn = rtn + ",tb3.J301705 as tb3_J301705"
        rtn = rtn + ",tb3.J301706 as tb3_J301706"
        rtn = rtn + ",tb3.J301707 as tb3_J301707"
        rtn = rtn + ",tb3.J301708 as tb3_J301708"
        rtn = rtn + ",tb3.J301709 as tb3_J301709"
        rtn = rtn + ",tb3.J301801 as tb3_J301801"
        rtn = rtn + ",tb3.J301802 as tb3_J301802"
        rtn = rtn + ",tb3.J301803 as tb3_J301803"
        rtn = rtn + ",tb3.J301804 as tb3_J301804"
        rtn = rtn + ",tb3.J301805 as tb3_J301805"
        rtn = rtn + ",tb3.J301806 as tb3_J301806"
        rtn = rtn + ",tb3.J301807 as tb3_J301807"
        rtn = rtn + ",tb3.J301808 as tb3_J301808"
        rtn = rtn + ",tb3.J301809 as tb3_J301809"
        rtn = rtn + ",tb3.J301001 as tb3_J301001"
        rtn = rtn + ",tb3.J301002 as tb3_J301002"
        rtn = rtn + ",tb3.J301003 as tb3_J301003"
        rtn = rtn + ",tb3.J301004 as tb3_J301004"
        rtn = rtn + ",tb3.J301005 as tb3_J301005"
        rtn = rtn + ",tb3.J301006 as tb3_J301006"
        rtn = rtn + ",tb3.J301007 as tb3_J301007"
        rtn = rtn + ",tb3.J301008 as tb3_J301008"
        rtn = rtn + ",tb3.J301009 as tb3_J301009"
        rtn = rtn + ",tb3.J301901 as tb3_J301901"
        rtn = rtn + ",tb3.J301902 as tb3_J301902"
        rtn = rtn + ",tb3.J301903 as tb3_J301903"
        rtn = rtn + ",tb3.J301904 as tb3_J301904"
        rtn = rtn + ",tb3.J301905 as tb3_J301905"
        rtn = rtn + ",tb3.J301906 as tb3_J301906"
        rtn = rtn + ",tb3.J301907 as tb3_J301907"
        rtn = rtn + ",tb3.J301908 as tb3_J301908"
        rtn = rtn + ",tb3.J301909 as tb3_J301909"

        ' tb4 also has no 6 group, matching tb3.
        rtn = rtn + ",tb4.J401101 as tb4_J401101"
        rtn = rtn + ",tb4.J401102 as tb4_J401102"
        rtn = rtn + ",tb4.J401103 as tb4_J401103"
        rtn = rtn + ",tb4.J401104 as tb4_J401104"
        rtn = rtn + ",tb4.J401105 as tb4_J401105"
        rtn = rtn + ",tb4.J401106 as tb4_J401106"
        rtn = rtn + ",tb4.J401107 as tb4_J401107"
        rtn = rtn + ",tb4.J401108 as tb4_J401108"
        rtn = rtn + ",tb4.J401109 as tb4_J401109"
        rtn = rtn + ",tb4.J401201 as tb4_J401201"
        rtn = rtn + ",tb4.J401202 as tb4_J401202"
        rtn = rtn + ",tb4.J401203 as tb4_J401203"
        rtn = rtn + ",tb4.J401204 as tb4_J401204"
        rtn = rtn + ",tb4.J401205 as tb4_J401205"
        rtn = rtn + ",tb4.J401206 as tb4_J401206"
        rtn = rtn + ",tb4.J401207 as tb4_J401207"
        rtn = rtn + ",tb4.J401208 as tb4_J401208"
        rtn = rtn + ",tb4.J401209 as tb4_J401209"
        rtn = rtn + ",tb4.J401301 as tb4_J401301"
        rtn = rtn + ",tb4.J401302 as tb4_J401302"
        rtn = rtn + ",tb4.J401303 as tb4_J401303"
        rtn = rtn + ",tb4.J401304 as tb4_J401304"
        rtn = rtn + ",tb4.J401305 as tb4_J401305"
        rtn = rtn + ",tb4.J401306 as tb4_J401306"
        rtn = rtn + ",tb4.J401307 as tb4_J401307"
        rtn = rtn + ",tb4.J401308 as tb4_J401308"
        rtn = rtn + ",tb4.J401309 as tb4_J401309"
        rtn = rtn + ",tb4.J401401 as tb4_J401401"
        rtn = rtn + ",tb4.J401402 as tb4_J401402"
        rtn = rtn + ",tb4.J401403 as tb4_J401403"
        rtn = rtn + ",tb4.J401404 as tb4_J401404"
        rtn = rtn + ",tb4.J401405 as tb4_J401405"
        rtn = rtn + ",tb4.J401406 as tb4_J401406"
        rtn = rtn + ",tb4.J401407 as tb4_J401407"
        rtn = rtn + ",tb4.J401408 as tb4_J401408"
        rtn = rtn + ",tb4.J401409 as tb4_J401409"
        rtn = rtn + ",tb4.J401501 as tb4_J401501"
        rtn = rtn + ",tb4.J401502 as tb4_J401502"
        rtn = rtn + ",tb4.J401503 as tb4_J401503"
        rtn = rtn + ",tb4.J401504 as tb4_J401504"
        rtn = rtn + ",tb4.J401505 as tb4_J401505"
        rtn = rtn + ",tb4.J401506 as tb4_J401506"
        rtn = rtn + ",tb4.J401507 as tb4_J401507"
        rtn = rtn + ",tb4.J401508 as tb4_J401508"
        rtn = rtn + ",tb4.J401509 as tb4_J401509"
        rtn = rtn + ",tb4.J401701 as tb4_J401701"
        rtn = rtn + ",tb4.J401702 as tb4_J401702"
        rtn = rtn + ",tb4.J401703 as tb4_J401703"
        rtn = rtn + ",tb4.J401704 as tb4_J401704"
        rtn = rtn + ",tb4.J401705 as tb4_J401705"
        rtn = rtn + ",tb4.J401706 as tb4_J401706"
        rtn = rtn + ",tb4.J401707 as tb4_J401707"
        rtn = rtn + ",tb4.J401708 as tb4_J401708"
        rtn = rtn + ",tb4.J401709 as tb4_J401709"
        rtn = rtn + ",tb4.J401801 as tb4_J401801"
        rtn = rtn + ",tb4.J401802 as tb4_J401802"
        rtn = rtn + ",tb4.J401803 as tb4_J401803"
        rtn = rtn + ",tb4.J401804 as tb4_J401804"
        rtn = rtn + ",tb4.J401805 as tb4_J401805"
        rtn = rtn + ",tb4.J401806 as tb4_J401806"
        rtn = rtn + ",tb4.J401807 as tb4_J401807"
        rtn = rtn + ",tb4.J401808 as tb4_J401808"
        rtn = rtn + ",tb4.J401809 as tb4_J401809"
        rtn = rtn + ",tb4.J401001 as tb4_J401001"
        rtn = rtn + ",tb4.J401002 as tb4_J401002"
        rtn = rtn + ",tb4.J401003 as tb4_J401003"
        rtn = rtn + ",tb4.J401004 as tb4_J401004"
        rtn = rtn + ",tb4.J401005 as tb4_J401005"
        rtn = rtn + ",tb4.J401006 as tb4_J401006"
        rtn = rtn + ",tb4.J401007 as tb4_J401007"
        rtn = rtn + ",tb4.J401008 as tb4_J401008"
        rtn = rtn + ",tb4.J401009 as tb4_J401009"
        rtn = rtn + ",tb4.J401901 as tb4_J401901"
        rtn = rtn + ",tb4.J401902 as tb4_J401902"
        rtn = rtn + ",tb4.J401903 as tb4_J401903"
        rtn = rtn + ",tb4.J401904 as tb4_J401904"
        rtn = rtn + ",tb4.J401905 as tb4_J401905"
        rtn = rtn + ",tb4.J401906 as tb4_J401906"
        rtn = rtn + ",tb4.J401907 as tb4_J401907"
        rtn = rtn + ",tb4.J401908 as tb4_J401908"
        rtn = rtn + ",tb4.J401909 as tb4_J401909"

        'JISY08F32B
        rtn = rtn + ",(select J1501 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J1501"
        rtn = rtn + ",(select J1502 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J1502"
        rtn = rtn + ",(select J1503 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J1503"
        rtn = rtn + ",(select J1504 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J1504"
        rtn = rtn + ",(select J1505 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J1505"
        rtn = rtn + ",(select J1506 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J1506"
        ' Every block in this series skips item 7: each goes 01 to 06, then 08 and 09.
        rtn = rtn + ",(select J1508 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J1508"
        rtn = rtn + ",(select J1509 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J1509"

        ' The blocks run 15, 35, 25, 45, not in numeric order. Output column order does not matter
        ' to the report, since fields bind by alias.
        rtn = rtn + ",(select J3501 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J3501"
        rtn = rtn + ",(select J3502 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J3502"
        rtn = rtn + ",(select J3503 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J3503"
        rtn = rtn + ",(select J3504 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J3504"
        rtn = rtn + ",(select J3505 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J3505"
        rtn = rtn + ",(select J3508 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J3508"
        rtn = rtn + ",(select J3509 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J3509"

        rtn = rtn + ",(select J2501 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J2501"
        rtn = rtn + ",(select J2502 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J2502"
        rtn = rtn + ",(select J2503 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J2503"
        rtn = rtn + ",(select J2504 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J2504"
        rtn = rtn + ",(select J2505 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J2505"
        rtn = rtn + ",(select J2506 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J2506"
        rtn = rtn + ",(select J2508 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J2508"
        rtn = rtn + ",(select J2509 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J2509"

        rtn = rtn + ",(select J4501 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J4501"
        rtn = rtn + ",(select J4502 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J4502"
        rtn = rtn + ",(select J4503 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J4503"
        rtn = rtn + ",(select J4504 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J4504"
        rtn = rtn + ",(select J4505 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J4505"
        rtn = rtn + ",(select J4508 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J4508"
        rtn = rtn + ",(select J4509 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J4509"

        ' The only column here outside the four series; it uses the same tb1 key as the others.
        rtn = rtn + ",(select J0151 from JISY08F32B where "
        rtn = rtn + " NENDO=tb1.NENDO "
        rtn = rtn + " and  TCD=tb1.TCD "
        rtn = rtn + " and  HCD=tb1.HCD) as J0151"


        ' hm1 and tm1 are left joins, so a tb1 row with no master entry is still printed, with
        ' NULL names.
        rtn = rtn + ", hm1.TNM as hm1_TNM"
        rtn = rtn + ", hm1.HNM as hm1_HNM"
        rtn = rtn + ", tm1.TNM as tm1_TNM"
        ' Prints oldhcd when it is above zero and hcd otherwise, as three digits with FM
        ' suppressing the leading blank. For example oldhcd 7 gives '007'. oldhcd 0 or NULL falls
        ' through to hcd, because NULL > 0 is not true.
        rtn = rtn + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' jm1 columns come from the grouped 状況F subquery and are NULL when no DIV 'J' row exists
        ' for the key.
        rtn = rtn + ", jm1.印刷F as jm1_印刷F"
        rtn = rtn + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        rtn = rtn + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' Era name and start date for three dates: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for
        ' stuki. The report can use them to show era-based years.
        rtn = rtn & ", gm1.GENGO as gm1_GENGO"
        rtn = rtn & ", gm1.SDATE as gm1_SDATE"
        rtn = rtn & ", gm2.GENGO as gm2_GENGO"
        rtn = rtn & ", gm2.SDATE as gm2_SDATE"
        rtn = rtn & ", gm3.GENGO as gm3_GENGO"
        rtn = rtn & ", gm3.SDATE as gm3_SDATE"
        ' Codes 1 to 299, 0 and 999 go three months back from gﾈﾝｹﾞﾂ; all other codes go two
        ' months back. For a gﾈﾝｹﾞﾂ in month 6, code 150 gives month 3 and code 300 gives month 4.
        ' Month 1 with code 0 rolls back into month 10 of the prior year. IIf computes both
        ' DateAdd values before choosing one.
        stuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Added as a constant text column, the same on every row. It uses the Date's default
        ' string form, not the yyyyMMdd pattern used in the gm3 join.
        rtn = rtn & ",'" & stuki & "' as stuki"

        ' tb1 drives the query; each row is one NENDO/TCD/HCD key.
        rtn = rtn + " from JISYFINP1 as tb1"
        ' Inner joins mean a key prints only when all four JISYFINP tables hold it; a key missing
        ' from any one drops out of the report.
        rtn = rtn + " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        rtn = rtn + " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        rtn = rtn + " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' The hm1 join uses TCD and HCD only, not NENDO, so hm1 must hold one row per TCD/HCD
        ' pair. Otherwise each tb1 row repeats.
        rtn = rtn + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        rtn = rtn + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over every selected column collapses exact duplicate 状況F rows. DIV='J' sits
        ' in the ON clause, so non-J rows never remove a tb1 row. A key with several distinct 印刷F
        ' or check-time combinations still repeats the tb1 row once per combination.
        rtn = rtn + " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        '年度中の元号取得
        rtn = rtn & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '処理年月中の元号取得
        rtn = rtn & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        '前期領収年月中の元号
        rtn = rtn & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' The filter is on gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ only. The NENDO literal is gﾈﾝﾄﾞ's default
        ' string form, so the stored NENDO value must match that form for any row to return.
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ affects only stuki, not which rows are chosen.
        rtn = rtn & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows come back in hcd order, not in the hm1_hcd display order, which may follow oldhcd.
        rtn = rtn + " order by tb1.hcd"
        rtn = rtn + ";"
        Sql_Select_Set = rtn
    End Function

    ''' <summary>
    ''' Writes an inline script that shows the two texts as one alert, split by a line break. The
    ''' "\n" stays as backslash and n in the VB string and becomes a newline only in JavaScript.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strMsg As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks, so an exception message
        ' containing an apostrophe cannot end the alert's string literal early.
        strMsg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strMsg += "</script>"
        Response.Write(strMsg)
    End Sub

End Class
