' Produces a PDF report for the gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ held in the session and streams it
' straight into the HTTP response instead of rendering HTML. Page_Load copies the session's
' parameter object into page fields. Sql_Select_Set then reads those fields to assemble one
' SELECT, so the copy must happen first. The query joins four tables on NENDO, TCD and HCD, adds
' per-row lookups and master-table columns, and runs through the OdbcDbIf wrapper. Its first
' result table is bound as DataSet1 to a local RDLC report, rendered to PDF bytes and written out;
' on failure JMsgBox writes a browser alert instead.
Imports System.Web
Imports Microsoft.Reporting.WebForms

''' <summary>
''' Code-behind whose successful output is only the rendered PDF. ASP.NET builds a new page instance
''' for each request, so the g-prefixed fields below are filled afresh from the session on every
''' load and never carry values between requests.
''' </summary>
Public Class J07016F印
    Inherits System.Web.UI.Page

    '引き継ぎデータ
    Dim guserid As String                                                  'ユーザーＩＤの取得
    ''' <summary>
    ''' Formatted as two digits in gchkkey and compared unquoted against tb1.TCD in the WHERE
    ''' clause, so it is the filter that decides which rows the report lists.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                                           '都道府県番号
    ''' <summary>
    ''' Drives two things: the three-digit part of gchkkey, and the choice of a three- or two-month
    ''' step back for tmpGEN in Sql_Select_Set. It is not used as a row filter, so every HCD under
    ''' the TCD appears in the report.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                                             '保険者番号
    ''' <summary>
    ''' Its yyyyMM form goes into gchkkey, its yyyyMMdd form selects the gm2 GENGO row, and it is
    ''' the base date from which tmpGEN is stepped back.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                                                      '代入対象データ
    ''' <summary>
    ''' Quoted into the WHERE clause against tb1.NENDO, used as yyyyMMdd to pick the gm1 GENGO row,
    ''' and its four-digit year leads gchkkey.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date                                                      '指定年度

    ''' <summary>
    ''' Here only its two-digit form in gchkkey is read; the status join filters DIV with a fixed
    ''' 'J' rather than with this value.
    ''' </summary>
    Dim gdiv As Integer
    ''' <summary>
    ''' gmenu through gskbn3 mirror the same-named members of pm and are copied from it on every
    ''' load.
    ''' </summary>
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Fixed-width key text built in Page_Load from the year, month, TCD, HCD and gdiv fields; see
    ''' the worked example there.
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' A VB array bound of 8 gives nine elements, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Filled from Session("Param") in Page_Load. Every g-field above is read from it, so it has to
    ''' be assigned before those copies run.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs on every request, postbacks included, because there is no IsPostBack check. The order
    ''' is fixed: session fields, SQL text, connection, query, report setup, render, write.
    ''' Response.End after the PDF bytes stops the request during Load, before the page's markup is
    ''' rendered.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '-- 共通情報の取得
        If Session("Param") Is Nothing Then
            ' Without the parameter object the query cannot be built, so the browser is sent to
            ' the login page with mode=timeout. Response.Redirect with one argument ends the
            ' response, so the field copies below do not run on this path.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The session returns Object; this assignment converts it to Param_Struct and fails at
            ' run time if the session holds some other type.
            pm = Session("Param")
        End If
        ' Sql_Select_Set reads these page fields, not pm, so any new filter value must be copied
        ' here before the SQL is built.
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

        ' The parts are laid end to end with no separator: the four-digit year of gﾈﾝﾄﾞ, the
        ' six-digit year-month of gﾈﾝｹﾞﾂ, then the integers zero-padded. With TCD 7, HCD 12 and
        ' gdiv 3 the tail is 07 + 012 + 03, giving "0701203" and 17 characters in all. A value
        ' wider than its pad, such as HCD 1234, is written in full and lengthens the key, so
        ' positions stay fixed only while TCD < 100, HCD < 1000 and gdiv < 100.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim strPath As String
        ' MapPath of the application root plus "/" gives the application's physical folder with a
        ' trailing separator, so the .rdlc file name can be appended directly when ReportPath is
        ' set.
        strPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' Created before the Try so the Finally block can reach it whichever step throws.
        Dim odb As New OdbcDbIf
        ' Placeholder only; the DataSet returned by ExecuteSql3 replaces it, and the report sees
        ' the name set on rds, not this one.
        Dim myDs As New System.Data.DataSet("DataSet1")
        ' Carries the binding between the result table and the report's dataset name; it is filled
        ' only after the query has run.
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource

        '抽出ＳＱＬの生成
        Dim sql As String
        ' Built outside the Try, so an exception while assembling the text escapes Page_Load
        ' instead of reaching JMsgBox. It depends on the fields copied above.
        sql = Sql_Select_Set()

        ' Connecting, querying, report setup and writing the PDF share one Try so the Finally
        ' always runs. The two Catch blocks separate the normal end-of-response abort from real
        ' errors.
        Try
            ' The connection must be open before ExecuteSql3 runs. A failure here goes to the
            ' generic Catch and is shown through JMsgBox.
            odb.Connect("kokuho", "kokuho", "kokuho", -1)

            '一覧表データセットの取得
            myDs = odb.ExecuteSql3(sql, -1)

            '報告書のViewerのクリア
            ReportViewer1.Reset()
            'ローカルレポートの設定
            ReportViewer1.LocalReport.ReportPath = strPath & "J07016F印.rdlc"

            'ローカルレポートに設定するデータソースの生成
            rds.Name = "DataSet1"
            ' Only the first table of the returned DataSet is bound. If the result has no table,
            ' Tables(0) throws and the generic Catch reports it. The name "DataSet1" must match
            ' the dataset declared in the .rdlc, and the select-list aliases are the field names
            ' the report sees. ReportViewer1.Reset runs before ReportPath is set, which drops any
            ' earlier definition and data sources so this Add starts from an empty collection.
            rds.Value = myDs.Tables(0)

            'データソースをローカルレポートに設定
            ReportViewer1.LocalReport.DataSources.Add(rds)

            '出力用変数の宣言

            'PDF出力
            Dim bytes As Byte()
            ' Format "PDF" with every optional argument Nothing uses the report's default device
            ' settings and returns the whole document as one byte array. Mime type, encoding,
            ' extension, stream ids and warnings are not captured.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' Set before the bytes are written so the browser treats the body as a PDF. No
            ' Content-Disposition header is added, so the browser decides whether to show or save
            ' it.
            Response.ContentType = "Application/pdf"
            ' The rendered bytes go into the response buffer unchanged.
            Response.BinaryWrite(bytes)
            ' Flushes the buffer and stops the request by raising ThreadAbortException, which the
            ' first Catch absorbs. The Finally still runs, so the connection is released.
            Response.End()

            myDs.Dispose()          '後処理
            rds = Nothing
        Catch ex As System.Threading.ThreadAbortException
            'ignore
        Catch ex As Exception
            ' Any other failure, from the connection, the query, the report file or the render,
            ' becomes a browser alert with "Page_Load" on the first line and the exception message
            ' on the second. Page_Load then returns, and the page continues its normal life cycle
            ' and renders its markup after the script.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs whether the Try ends normally, through Response.End or through an error, so the
            ' connection is released on each of those paths.
            odb.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the complete statement text, ending in a semicolon, built by appending fragments to
    ''' one string. It reads gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so Page_Load must have
    ''' copied them from the session before calling it.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSql As String = ""

        strSql = "select "

        ' The key columns come first. Every column is aliased with its table prefix and an
        ' underscore, so the same column name from different tables stays distinct in the result;
        ' for example, tb1.TCD arrives as tb1_TCD.
        strSql = strSql + " tb1.TCD as tb1_TCD"
        strSql = strSql + ",tb1.HCD as tb1_HCD"
        strSql = strSql + ",tb1.NENDO as tb1_NENDO"
        ' tb1 columns come in blocks of fifteen with suffixes 01 to 15: the 1011 through 1018
        ' blocks, then 1161, 1010 and 1019. Adding or removing a column here means changing the
        ' report's fields to match.
        strSql = strSql + ",tb1.J101101 as tb1_J101101"
        strSql = strSql + ",tb1.J101102 as tb1_J101102"
        strSql = strSql + ",tb1.J101103 as tb1_J101103"
        strSql = strSql + ",tb1.J101104 as tb1_J101104"
        strSql = strSql + ",tb1.J101105 as tb1_J101105"
        strSql = strSql + ",tb1.J101106 as tb1_J101106"
        strSql = strSql + ",tb1.J101107 as tb1_J101107"
        strSql = strSql + ",tb1.J101108 as tb1_J101108"
        strSql = strSql + ",tb1.J101109 as tb1_J101109"
        strSql = strSql + ",tb1.J101110 as tb1_J101110"
        strSql = strSql + ",tb1.J101111 as tb1_J101111"
        strSql = strSql + ",tb1.J101112 as tb1_J101112"
        strSql = strSql + ",tb1.J101113 as tb1_J101113"
        strSql = strSql + ",tb1.J101114 as tb1_J101114"
        strSql = strSql + ",tb1.J101115 as tb1_J101115"
        strSql = strSql + ",tb1.J101201 as tb1_J101201"
        strSql = strSql + ",tb1.J101202 as tb1_J101202"
        strSql = strSql + ",tb1.J101203 as tb1_J101203"
        strSql = strSql + ",tb1.J101204 as tb1_J101204"
        strSql = strSql + ",tb1.J101205 as tb1_J101205"
        strSql = strSql + ",tb1.J101206 as tb1_J101206"
        strSql = strSql + ",tb1.J101207 as tb1_J101207"
        strSql = strSql + ",tb1.J101208 as tb1_J101208"
        strSql = strSql + ",tb1.J101209 as tb1_J101209"
        strSql = strSql + ",tb1.J101210 as tb1_J101210"
        strSql = strSql + ",tb1.J101211 as tb1_J101211"
        strSql = strSql + ",tb1.J101212 as tb1_J101212"
        strSql = strSql + ",tb1.J101213 as tb1_J101213"
        strSql = strSql + ",tb1.J101214 as tb1_J101214"
        strSql = strSql + ",tb1.J101215 as tb1_J101215"
        strSql = strSql + ",tb1.J101301 as tb1_J101301"
        strSql = strSql + ",tb1.J101302 as tb1_J101302"
        strSql = strSql + ",tb1.J101303 as tb1_J101303"
        strSql = strSql + ",tb1.J101304 as tb1_J101304"
        strSql = strSql + ",tb1.J101305 as tb1_J101305"
        strSql = strSql + ",tb1.J101306 as tb1_J101306"
        strSql = strSql + ",tb1.J101307 as tb1_J101307"
        strSql = strSql + ",tb1.J101308 as tb1_J101308"
        strSql = strSql + ",tb1.J101309 as tb1_J101309"
        strSql = strSql + ",tb1.J101310 as tb1_J101310"
        strSql = strSql + ",tb1.J101311 as tb1_J101311"
        strSql = strSql + ",tb1.J101312 as tb1_J101312"
        strSql = strSql + ",tb1.J101313 as tb1_J101313"
        strSql = strSql + ",tb1.J101314 as tb1_J101314"
        strSql = strSql + ",tb1.J101315 as tb1_J101315"
        strSql = strSql + ",tb1.J101401 as tb1_J101401"
        strSql = strSql + ",tb1.J101402 as tb1_J101402"
        strSql = strSql + ",tb1.J101403 as tb1_J101403"
        strSql = strSql + ",tb1.J101404 as tb1_J101404"
        strSql = strSql + ",tb1.J101405 as tb1_J101405"
        strSql = strSql + ",tb1.J101406 as tb1_J101406"
        strSql = strSql + ",tb1.J101407 as tb1_J101407"
        strSql = strSql + ",tb1.J101408 as tb1_J101408"
        strSql = strSql + ",tb1.J101409 as tb1_J101409"
        strSql = strSql + ",tb1.J101410 as tb1_J101410"
        strSql = strSql + ",tb1.J101411 as tb1_J101411"
        strSql = strSql + ",tb1.J101412 as tb1_J101412"
        strSql = strSql + ",tb1.J101413 as tb1_J101413"
        strSql = strSql + ",tb1.J101414 as tb1_J101414"
        strSql = strSql + ",tb1.J101415 as tb1_J101415"
        strSql = strSql + ",tb1.J101501 as tb1_J101501"
        strSql = strSql + ",tb1.J101502 as tb1_J101502"
        strSql = strSql + ",tb1.J101503 as tb1_J101503"
        strSql = strSql + ",tb1.J101504 as tb1_J101504"
        strSql = strSql + ",tb1.J101505 as tb1_J101505"
        strSql = strSql + ",tb1.J101506 as tb1_J101506"
        strSql = strSql + ",tb1.J101507 as tb1_J101507"
        strSql = strSql + ",tb1.J101508 as tb1_J101508"
        strSql = strSql + ",tb1.J101509 as tb1_J101509"
        strSql = strSql + ",tb1.J101510 as tb1_J101510"
        strSql = strSql + ",tb1.J101511 as tb1_J101511"
        strSql = strSql + ",tb1.J101512 as tb1_J101512"
        strSql = strSql + ",tb1.J101513 as tb1_J101513"
        strSql = strSql + ",tb1.J101514 as tb1_J101514"
        strSql = strSql + ",tb1.J101515 as tb1_J101515"
        strSql = strSql + ",tb1.J101601 as tb1_J101601"
        strSql = strSql + ",tb1.J101602 as tb1_J101602"
        strSql = strSql + ",tb1.J101603 as tb1_J101603"
        strSql = strSql + ",tb1.J101604 as tb1_J101604"
        strSql = strSql + ",tb1.J101605 as tb1_J101605"
        strSql = strSql + ",tb1.J101606 as tb1_J101606"
        strSql = strSql + ",tb1.J101607 as tb1_J101607"
        strSql = strSql + ",tb1.J101608 as tb1_J101608"
        strSql = strSql + ",tb1.J101609 as tb1_J101609"
        strSql = strSql + ",tb1.J101610 as tb1_J101610"
        strSql = strSql + ",tb1.J101611 as tb1_J101611"
        strSql = strSql + ",tb1.J101612 as tb1_J101612"
        strSql = strSql + ",tb1.J101613 as tb1_J101613"
        strSql = strSql + ",tb1.J101614 as tb1_J101614"
        strSql = strSql + ",tb1.J101615 as tb1_J101615"
        strSql = strSql + ",tb1.J101701 as tb1_J101701"
        strSql = strSql + ",tb1.J101702 as tb1_J101702"
        strSql = strSql + ",tb1.J101703 as tb1_J101703"
        strSql = strSql + ",tb1.J101704 as tb1_J101704"
        strSql = strSql + ",tb1.J101705 as tb1_J101705"
        strSql = strSql + ",tb1.J101706 as tb1_J101706"
        strSql = strSql + ",tb1.J101707 as tb1_J101707"
        strSql = strSql + ",tb1.J101708 as tb1_J101708"
        strSql = strSql + ",tb1.J101709 as tb1_J101709"
        strSql = strSql + ",tb1.J101710 as tb1_J101710"
        strSql = strSql + ",tb1.J101711 as tb1_J101711"
        strSql = strSql + ",tb1.J101712 as tb1_J101712"
        strSql = strSql + ",tb1.J101713 as tb1_J101713"
        strSql = strSql + ",tb1.J101714 as tb1_J101714"
        strSql = strSql + ",tb1.J101715 as tb1_J101715"
        strSql = strSql + ",tb1.J101801 as tb1_J101801"
        strSql = strSql + ",tb1.J101802 as tb1_J101802"
        strSql = strSql + ",tb1.J101803 as tb1_J101803"
        strSql = strSql + ",tb1.J101804 as tb1_J101804"
        strSql = strSql + ",tb1.J101805 as tb1_J101805"
        strSql = strSql + ",tb1.J101806 as tb1_J101806"
        strSql = strSql + ",tb1.J101807 as tb1_J101807"
        strSql = strSql + ",tb1.J101808 as tb1_J101808"
        strSql = strSql + ",tb1.J101809 as tb1_J101809"
        strSql = strSql + ",tb1.J101810 as tb1_J101810"
        strSql = strSql + ",tb1.J101811 as tb1_J101811"
        strSql = strSql + ",tb1.J101812 as tb1_J101812"
        strSql = strSql + ",tb1.J101813 as tb1_J101813"
        strSql = strSql + ",tb1.J101814 as tb1_J101814"
        strSql = strSql + ",tb1.J101815 as tb1_J101815"
        ' The 1161 block sits between the 1018 and 1010 blocks. The report binds by alias, so the
        ' select order does not change what it receives.
        strSql = strSql + ",tb1.J116101 as tb1_J116101"
        strSql = strSql + ",tb1.J116102 as tb1_J116102"
        strSql = strSql + ",tb1.J116103 as tb1_J116103"
        strSql = strSql + ",tb1.J116104 as tb1_J116104"
        strSql = strSql + ",tb1.J116105 as tb1_J116105"
        strSql = strSql + ",tb1.J116106 as tb1_J116106"
        strSql = strSql + ",tb1.J116107 as tb1_J116107"
        strSql = strSql + ",tb1.J116108 as tb1_J116108"
        strSql = strSql + ",tb1.J116109 as tb1_J116109"
        strSql = strSql + ",tb1.J116110 as tb1_J116110"
        strSql = strSql + ",tb1.J116111 as tb1_J116111"
        strSql = strSql + ",tb1.J116112 as tb1_J116112"
        strSql = strSql + ",tb1.J116113 as tb1_J116113"
        strSql = strSql + ",tb1.J116114 as tb1_J116114"
        strSql = strSql + ",tb1.J116115 as tb1_J116115"
        ' The 1010 block comes after 1161 rather than before 1011; its suffixes still run 01 to
        ' 15.
        strSql = strSql + ",tb1.J101001 as tb1_J101001"
        strSql = strSql + ",tb1.J101002 as tb1_J101002"
        strSql = strSql + ",tb1.J101003 as tb1_J101003"
        strSql = strSql + ",tb1.J101004 as tb1_J101004"
        strSql = strSql + ",tb1.J101005 as tb1_J101005"
        strSql = strSql + ",tb1.J101006 as tb1_J101006"
        strSql = strSql + ",tb1.J101007 as tb1_J101007"
        strSql = strSql + ",tb1.J101008 as tb1_J101008"
        strSql = strSql + ",tb1.J101009 as tb1_J101009"
        strSql = strSql + ",tb1.J101010 as tb1_J101010"
        strSql = strSql + ",tb1.J101011 as tb1_J101011"
        strSql = strSql + ",tb1.J101012 as tb1_J101012"
        strSql = strSql + ",tb1.J101013 as tb1_J101013"
        strSql = strSql + ",tb1.J101014 as tb1_J101014"
        strSql = strSql + ",tb1.J101015 as tb1_J101015"
        ' The 1019 block closes the tb1 list. The leading comma on every fragment is what
        ' separates it from tb2's first column.
        strSql = strSql + ",tb1.J101901 as tb1_J101901"
        strSql = strSql + ",tb1.J101902 as tb1_J101902"
        strSql = strSql + ",tb1.J101903 as tb1_J101903"
        strSql = strSql + ",tb1.J101904 as tb1_J101904"
        strSql = strSql + ",tb1.J101905 as tb1_J101905"
        strSql = strSql + ",tb1.J101906 as tb1_J101906"
        strSql = strSql + ",tb1.J101907 as tb1_J101907"
        strSql = strSql + ",tb1.J101908 as tb1_J101908"
        strSql = strSql + ",tb1.J101909 as tb1_J101909"
        strSql = strSql + ",tb1.J101910 as tb1_J101910"
        strSql = strSql + ",tb1.J101911 as tb1_J101911"
        strSql = strSql + ",tb1.J101912 as tb1_J101912"
        strSql = strSql + ",tb1.J101913 as tb1_J101913"
        strSql = strSql + ",tb1.J101914 as tb1_J101914"
        strSql = strSql + ",tb1.J101915 as tb1_J101915"

        ' tb2 repeats tb1's layout with 2 in place of 1: blocks 2011 to 2018, then 2161, 2010 and
        ' 2019, each with suffixes 01 to 15.
        strSql = strSql + ",tb2.J201101 as tb2_J201101"
        strSql = strSql + ",tb2.J201102 as tb2_J201102"
        strSql = strSql + ",tb2.J201103 as tb2_J201103"
        strSql = strSql + ",tb2.J201104 as tb2_J201104"
        strSql = strSql + ",tb2.J201105 as tb2_J201105"
        strSql = strSql + ",tb2.J201106 as tb2_J201106"
        strSql = strSql + ",tb2.J201107 as tb2_J201107"
        strSql = strSql + ",tb2.J201108 as tb2_J201108"
        strSql = strSql + ",tb2.J201109 as tb2_J201109"
        strSql = strSql + ",tb2.J201110 as tb2_J201110"
        strSql = strSql + ",tb2.J201111 as tb2_J201111"
        strSql = strSql + ",tb2.J201112 as tb2_J201112"
        strSql = strSql + ",tb2.J201113 as tb2_J201113"
        strSql = strSql + ",tb2.J201114 as tb2_J201114"
        strSql = strSql + ",tb2.J201115 as tb2_J201115"
        strSql = strSql + ",tb2.J201201 as tb2_J201201"
        strSql = strSql + ",tb2.J201202 as tb2_J201202"
        strSql = strSql + ",tb2.J201203 as tb2_J201203"
        strSql = strSql + ",tb2.J201204 as tb2_J201204"
        strSql = strSql + ",tb2.J201205 as tb2_J201205"
        strSql = strSql + ",tb2.J201206 as tb2_J201206"
        strSql = strSql + ",tb2.J201207 as tb2_J201207"
        strSql = strSql + ",tb2.J201208 as tb2_J201208"
        strSql = strSql + ",tb2.J201209 as tb2_J201209"
        strSql = strSql + ",tb2.J201210 as tb2_J201210"
        strSql = strSql + ",tb2.J201211 as tb2_J201211"
        strSql = strSql + ",tb2.J201212 as tb2_J201212"
        strSql = strSql + ",tb2.J201213 as tb2_J201213"
        strSql = strSql + ",tb2.J201214 as tb2_J201214"
        strSql = strSql + ",tb2.J201215 as tb2_J201215"
        strSql = strSql + ",tb2.J201301 as tb2_J201301"
        strSql = strSql + ",tb2.J201302 as tb2_J201302"
        strSql = strSql + ",tb2.J201303 as tb2_J201303"
        strSql = strSql + ",tb2.J201304 as tb2_J201304"
        strSql = strSql + ",tb2.J201305 as tb2_J201305"
        strSql = strSql + ",tb2.J201306 as tb2_J201306"
        strSql = strSql + ",tb2.J201307 as tb2_J201307"
        strSql = strSql + ",tb2.J201308 as tb2_J201308"
        strSql = strSql + ",tb2.J201309 as tb2_J201309"
        strSql = strSql + ",tb2.J201310 as tb2_J201310"
        strSql = strSql + ",tb2.J201311 as tb2_J201311"
        strSql = strSql + ",tb2.J201312 as tb2_J201312"
        strSql = strSql + ",tb2.J201313 as tb2_J201313"
        strSql = strSql + ",tb2.J201314 as tb2_J201314"
        strSql = strSql + ",tb2.J201315 as tb2_J201315"
        strSql = strSql + ",tb2.J201401 as tb2_J201401"
        strSql = strSql + ",tb2.J201402 as tb2_J201402"
        strSql = strSql + ",tb2.J201403 as tb2_J201403"
        strSql = strSql + ",tb2.J201404 as tb2_J201404"
        strSql = strSql + ",tb2.J201405 as tb2_J201405"
        strSql = strSql + ",tb2.J201406 as tb2_J201406"
        strSql = strSql + ",tb2.J201407 as tb2_J201407"
        strSql = strSql + ",tb2.J201408 as tb2_J201408"
        strSql = strSql + ",tb2.J201409 as tb2_J201409"
        strSql = strSql + ",tb2.J201410 as tb2_J201410"
        strSql = strSql + ",tb2.J201411 as tb2_J201411"
        strSql = strSql + ",tb2.J201412 as tb2_J201412"
        strSql = strSql + ",tb2.J201413 as tb2_J201413"
        strSql = strSql + ",tb2.J201414 as tb2_J201414"
        strSql = strSql + ",tb2.J201415 as tb2_J201415"
        strSql = strSql + ",tb2.J201501 as tb2_J201501"
        strSql = strSql + ",tb2.J201502 as tb2_J201502"
        strSql = strSql + ",tb2.J201503 as tb2_J201503"
        strSql = strSql + ",tb2.J201504 as tb2_J201504"
        strSql = strSql + ",tb2.J201505 as tb2_J201505"
        strSql = strSql + ",tb2.J201506 as tb2_J201506"
        strSql = strSql + ",tb2.J201507 as tb2_J201507"
        strSql = strSql + ",tb2.J201508 as tb2_J201508"
        strSql = strSql + ",tb2.J201509 as tb2_J201509"
        strSql = strSql + ",tb2.J201510 as tb2_J201510"
        strSql = strSql + ",tb2.J201511 as tb2_J201511"
        strSql = strSql + ",tb2.J201512 as tb2_J201512"
        strSql = strSql + ",tb2.J201513 as tb2_J201513"
        strSql = strSql + ",tb2.J201514 as tb2_J201514"
        strSql = strSql + ",tb2.J201515 as tb2_J201515"
        strSql = strSql + ",tb2.J201601 as tb2_J201601"
        strSql = strSql + ",tb2.J201602 as tb2_J201602"
        strSql = strSql + ",tb2.J201603 as tb2_J201603"
        strSql = strSql + ",tb2.J201604 as tb2_J201604"
        strSql = strSql + ",tb2.J201605 as tb2_J201605"
        strSql = strSql + ",tb2.J201606 as tb2_J201606"
        strSql = strSql + ",tb2.J201607 as tb2_J201607"
        strSql = strSql + ",tb2.J201608 as tb2_J201608"
        strSql = strSql + ",tb2.J201609 as tb2_J201609"
        strSql = strSql + ",tb2.J201610 as tb2_J201610"
        strSql = strSql + ",tb2.J201611 as tb2_J201611"
        strSql = strSql + ",tb2.J201612 as tb2_J201612"
        strSql = strSql + ",tb2.J201613 as tb2_J201613"
        strSql = strSql + ",tb2.J201614 as tb2_J201614"
        strSql = strSql + ",tb2.J201615 as tb2_J201615"
        strSql = strSql + ",tb2.J201701 as tb2_J201701"
        strSql = strSql + ",tb2.J201702 as tb2_J201702"
        strSql = strSql + ",tb2.J201703 as tb2_J201703"
        strSql = strSql + ",tb2.J201704 as tb2_J201704"
        strSql = strSql + ",tb2.J201705 as tb2_J201705"
        strSql = strSql + ",tb2.J201706 as tb2_J201706"
        strSql = strSql + ",tb2.J201707 as tb2_J201707"
        strSql = strSql + ",tb2.J201708 as tb2_J201708"
        strSql = strSql + ",tb2.J201709 as tb2_J201709"
        strSql = strSql + ",tb2.J201710 as tb2_J201710"
        strSql = strSql + ",tb2.J201711 as tb2_J201711"
        strSql = strSql + ",tb2.J201712 as tb2_J201712"
        strSql = strSql + ",tb2.J201713 as tb2_J201713"
        strSql = strSql + ",tb2.J201714 as tb2_J201714"
        strSql = strSql + ",tb2.J201715 as tb2_J201715"
        strSql = strSql + ",tb2.J201801 as tb2_J201801"
        strSql = strSql + ",tb2.J201802 as tb2_J201802"
        strSql = strSql + ",tb2.J201803 as tb2_J201803"
        strSql = strSql + ",tb2.J201804 as tb2_J201804"
        strSql = strSql + ",tb2.J201805 as tb2_J201805"
        strSql = strSql + ",tb2.J201806 as tb2_J201806"
        strSql = strSql + ",tb2.J201807 as tb2_J201807"
        strSql = strSql + ",tb2.J201808 as tb2_J201808"
        strSql = strSql + ",tb2.J201809 as tb2_J201809"
        strSql = strSql + ",tb2.J201810 as tb2_J201810"
        strSql = strSql + ",tb2.J201811 as tb2_J201811"
        strSql = strSql + ",tb2.J201812 as tb2_J201812"
        strSql = strSql + ",tb2.J201813 as tb2_J201813"
        strSql = strSql + ",tb2.J201814 as tb2_J201814"
        strSql = strSql + ",tb2.J201815 as tb2_J201815"
        ' The 216 prefix differs from the 201 prefix of the neighbouring blocks; the alias keeps
        ' the exact column name after the tb2_ prefix.
        strSql = strSql + ",tb2.J216101 as tb2_J216101"
        strSql = strSql + ",tb2.J216102 as tb2_J216102"
        strSql = strSql + ",tb2.J216103 as tb2_J216103"
        strSql = strSql + ",tb2.J216104 as tb2_J216104"
        strSql = strSql + ",tb2.J216105 as tb2_J216105"
        strSql = strSql + ",tb2.J216106 as tb2_J216106"
        strSql = strSql + ",tb2.J216107 as tb2_J216107"
        strSql = strSql + ",tb2.J216108 as tb2_J216108"
        strSql = strSql + ",tb2.J216109 as tb2_J216109"
        strSql = strSql + ",tb2.J216110 as tb2_J216110"
        strSql = strSql + ",tb2.J216111 as tb2_J216111"
        strSql = strSql + ",tb2.J216112 as tb2_J216112"
        strSql = strSql + ",tb2.J216113 as tb2_J216113"
        strSql = strSql + ",tb2.J216114 as tb2_J216114"
        strSql = strSql + ",tb2.J216115 as tb2_J216115"
        strSql = strSql + ",tb2.J201001 as tb2_J201001"
        strSql = strSql + ",tb2.J201002 as tb2_J201002"
        strSql = strSql + ",tb2.J201003 as tb2_J201003"
        strSql = strSql + ",tb2.J201004 as tb2_J201004"
        strSql = strSql + ",tb2.J201005 as tb2_J201005"
        strSql = strSql + ",tb2.J201006 as tb2_J201006"
        strSql = strSql + ",tb2.J201007 as tb2_J201007"
        strSql = strSql + ",tb2.J201008 as tb2_J201008"
        strSql = strSql + ",tb2.J201009 as tb2_J201009"
        strSql = strSql + ",tb2.J201010 as tb2_J201010"
        strSql = strSql + ",tb2.J201011 as tb2_J201011"
        strSql = strSql + ",tb2.J201012 as tb2_J201012"
        strSql = strSql + ",tb2.J201013 as tb2_J201013"
        strSql = strSql + ",tb2.J201014 as tb2_J201014"
        strSql = strSql + ",tb2.J201015 as tb2_J201015"
        strSql = strSql + ",tb2.J201901 as tb2_J201901"
        strSql = strSql + ",tb2.J201902 as tb2_J201902"
        strSql = strSql + ",tb2.J201903 as tb2_J201903"
        strSql = strSql + ",tb2.J201904 as tb2_J201904"
        strSql = strSql + ",tb2.J201905 as tb2_J201905"
        strSql = strSql + ",tb2.J201906 as tb2_J201906"
        strSql = strSql + ",tb2.J201907 as tb2_J201907"
        strSql = strSql + ",tb2.J201908 as tb2_J201908"
        strSql = strSql + ",tb2.J201909 as tb2_J201909"
        strSql = strSql + ",tb2.J201910 as tb2_J201910"
        strSql = strSql + ",tb2.J201911 as tb2_J201911"
        strSql = strSql + ",tb2.J201912 as tb2_J201912"
        strSql = strSql + ",tb2.J201913 as tb2_J201913"
        strSql = strSql + ",tb2.J201914 as tb2_J201914"
        strSql = strSql + ",tb2.J201915 as tb2_J201915"

        ' tb3 has fewer blocks than tb1 and tb2: 3011 to 3015, then 3017, 3018, 3010 and 3019.
        ' There is no 3016 block and no 3161 block, so no tb3_ fields with those names exist.
        strSql = strSql + ",tb3.J301101 as tb3_J301101"
        strSql = strSql + ",tb3.J301102 as tb3_J301102"
        strSql = strSql + ",tb3.J301103 as tb3_J301103"
        strSql = strSql + ",tb3.J301104 as tb3_J301104"
        strSql = strSql + ",tb3.J301105 as tb3_J301105"
        strSql = strSql + ",tb3.J301106 as tb3_J301106"
        strSql = strSql + ",tb3.J301107 as tb3_J301107"
        strSql = strSql + ",tb3.J301108 as tb3_J301108"
        strSql = strSql + ",tb3.J301109 as tb3_J301109"
        strSql = strSql + ",tb3.J301110 as tb3_J301110"
        strSql = strSql + ",tb3.J301111 as tb3_J301111"
        strSql = strSql + ",tb3.J301112 as tb3_J301112"
        strSql = strSql + ",tb3.J301113 as tb3_J301113"
        strSql = strSql + ",tb3.J301114 as tb3_J301114"
        strSql = strSql + ",tb3.J301115 as tb3_J301115"
        strSql = strSql + ",tb3.J301201 as tb3_J301201"
        strSql = strSql + ",tb3.J301202 as tb3_J301202"
        strSql = strSql + ",tb3.J301203 as tb3_J301203"
        strSql = strSql + ",tb3.J301204 as tb3_J301204"
        strSql = strSql + ",tb3.J301205 as tb3_J301205"
        strSql = strSql + ",tb3.J301206 as tb3_J301206"
        strSql = strSql + ",tb3.J301207 as tb3_J301207"
        strSql = strSql + ",tb3.J301208 as tb3_J301208"
        strSql = strSql + ",tb3.J301209 as tb3_J301209"
        strSql = strSql + ",tb3.J301210 as tb3_J301210"
        strSql = strSql + ",tb3.J301211 as tb3_J301211"
        strSql = strSql + ",tb3.J301212 as tb3_J301212"
        strSql = strSql + ",tb3.J301213 as tb3_J301213"
        strSql = strSql + ",tb3.J301214 as tb3_J301214"
        strSql = strSql + ",tb3.J301215 as tb3_J301215"
        strSql = strSql + ",tb3.J301301 as tb3_J301301"
        strSql = strSql + ",tb3.J301302 as tb3_J301302"
        strSql = strSql + ",tb3.J301303 as tb3_J301303"
        strSql = strSql + ",tb3.J301304 as tb3_J301304"
        strSql = strSql + ",tb3.J301305 as tb3_J301305"
        strSql = strSql + ",tb3.J301306 as tb3_J301306"
        strSql = strSql + ",tb3.J301307 as tb3_J301307"
        strSql = strSql + ",tb3.J301308 as tb3_J301308"
        strSql = strSql + ",tb3.J301309 as tb3_J301309"
        strSql = strSql + ",tb3.J301310 as tb3_J301310"
        strSql = strSql + ",tb3.J301311 as tb3_J301311"
        strSql = strSql + ",tb3.J301312 as tb3_J301312"
        strSql = strSql + ",tb3.J301313 as tb3_J301313"
        strSql = strSql + ",tb3.J301314 as tb3_J301314"
        strSql = strSql + ",tb3.J301315 as tb3_J301315"
        strSql = strSql + ",tb3.J301401 as tb3_J301401"
        strSql = strSql + ",tb3.J301402 as tb3_J301402"
        strSql = strSql + ",tb3.J301403 as tb3_J301403"
        strSql = strSql + ",tb3.J301404 as tb3_J301404"
        strSql = strSql + ",tb3.J301405 as tb3_J301405"
        strSql = strSql + ",tb3.J301406 as tb3_J301406"
        strSql = strSql + ",tb3.J301407 as tb3_J301407"
        strSql = strSql + ",tb3.J301408 as tb3_J301408"
        strSql = strSql + ",tb3.J301409 as tb3_J301409"
        strSql = strSql + ",tb3.J301410 as tb3_J301410"
        strSql = strSql + ",tb3.J301411 as tb3_J301411"
        strSql = strSql + ",tb3.J301412 as tb3_J301412"
        strSql = strSql + ",tb3.J301413 as tb3_J301413"
        strSql = strSql + ",tb3.J301414 as tb3_J301414"
        strSql = strSql + ",tb3.J301415 as tb3_J301415"
        strSql = strSql + ",tb3.J301501 as tb3_J301501"
        strSql = strSql + ",tb3.J301502 as tb3_J301502"
        strSql = strSql + ",tb3.J301503 as tb3_J301503"
        strSql = strSql + ",tb3.J301504 as tb3_J301504"
        strSql = strSql + ",tb3.J301505 as tb3_J301505"
        strSql = strSql + ",tb3.J301506 as tb3_J301506"
        strSql = strSql + ",tb3.J301507 as tb3_J301507"
        strSql = strSql + ",tb3.J301508 as tb3_J301508"
        strSql = strSql + ",tb3.J301509 as tb3_J301509"
        strSql = strSql + ",tb3.J301510 as tb3_J301510"
        strSql = strSql + ",tb3.J301511 as tb3_J301511"
        strSql = strSql + ",tb3.J301512 as tb3_J301512"
        strSql = strSql + ",tb3.J301513 as tb3_J301513"
        strSql = strSql + ",tb3.J301514 as tb3_J301514"
        strSql = strSql + ",tb3.J301515 as tb3_J301515"
        ' The list jumps here from the 3015 block to 3017.
        strSql = strSql + ",tb3.J301701 as tb3_J301701"
        strSql = strSql + ",tb3.J301702 as tb3_J301702"
        strSql = strSql + ",tb3.J301703 as tb3_J301703"
        strSql = strSql + ",tb3.J301704 as tb3_J301704"
        strSql = strSql + ",tb3.J301705 as tb3_J301705"
        strSql = strSql + ",tb3.J301706 as tb3_J301706"
        strSql = strSql + ",tb3.J301707 as tb3_J301707"
        strSql = strSql + ",tb3.J301708 as tb3_J301708"
        strSql = strSql + ",tb3.J301709 as tb3_J301709"
        strSql = strSql + ",tb3.J301710 as tb3_J301710"
        strSql = strSql + ",tb3.J301711 as tb3_J301711"
        strSql = strSql + ",tb3.J301712 as tb3_J301712"
        strSql = strSql + ",tb3.J301713 as tb3_J301713"
        strSql = strSql + ",tb3.J301714 as tb3_J301714"
        strSql = strSql + ",tb3.J301715 as tb3_J301715"
        strSql = strSql + ",tb3.J301801 as tb3_J301801"
        strSql = strSql + ",tb3.J301802 as tb3_J301802"
        strSql = strSql + ",tb3.J301803 as tb3_J301803"
        strSql = strSql + ",tb3.J301804 as tb3_J301804"
        strSql = strSql + ",tb3.J301805 as tb3_J301805"
        strSql = strSql + ",tb3.J301806 as tb3_J301806"
        strSql = strSql + ",tb3.J301807 as tb3_J301807"
        strSql = strSql + ",tb3.J301808 as tb3_J301808"
        strSql = strSql + ",tb3.J301809 as tb3_J301809"
        strSql = strSql + ",tb3.J301810 as tb3_J301810"
        strSql = strSql + ",tb3.J301811 as tb3_J301811"
        strSql = strSql + ",tb3.J301812 as tb3_J301812"
        strSql = strSql + ",tb3.J301813 as tb3_J301813"
        strSql = strSql + ",tb3.J301814 as tb3_J301814"
        strSql = strSql + ",tb3.J301815 as tb3_J301815"
        strSql = strSql + ",tb3.J301001 as tb3_J301001"
        strSql = strSql + ",tb3.J301002 as tb3_J301002"
        strSql = strSql + ",tb3.J301003 as tb3_J301003"
        strSql = strSql + ",tb3.J301004 as tb3_J301004"
        strSql = strSql + ",tb3.J301005 as tb3_J301005"
        strSql = strSql + ",tb3.J301006 as tb3_J301006"
        strSql = strSql + ",tb3.J301007 as tb3_J301007"
        strSql = strSql + ",tb3.J301008 as tb3_J301008"
        strSql = strSql + ",tb3.J301009 as tb3_J301009"
        strSql = strSql + ",tb3.J301010 as tb3_J301010"
        strSql = strSql + ",tb3.J301011 as tb3_J301011"
        strSql = strSql + ",tb3.J301012 as tb3_J301012"
        strSql = strSql + ",tb3.J301013 as tb3_J301013"
        strSql = strSql + ",tb3.J301014 as tb3_J301014"
        strSql = strSql + ",tb3.J301015 as tb3_J301015"
        strSql = strSql + ",tb3.J301901 as tb3_J301901"
        strSql = strSql + ",tb3.J301902 as tb3_J301902"
        strSql = strSql + ",tb3.J301903 as tb3_J301903"
        strSql = strSql + ",tb3.J301904 as tb3_J301904"
        strSql = strSql + ",tb3.J301905 as tb3_J301905"
        strSql = strSql + ",tb3.J301906 as tb3_J301906"
        strSql = strSql + ",tb3.J301907 as tb3_J301907"
        strSql = strSql + ",tb3.J301908 as tb3_J301908"
        strSql = strSql + ",tb3.J301909 as tb3_J301909"
        strSql = strSql + ",tb3.J301910 as tb3_J301910"
        strSql = strSql + ",tb3.J301911 as tb3_J301911"
        strSql = strSql + ",tb3.J301912 as tb3_J301912"
        strSql = strSql + ",tb3.J301913 as tb3_J301913"
        strSql = strSql + ",tb3.J301914 as tb3_J301914"
        strSql = strSql + ",tb3.J301915 as tb3_J301915"

        ' tb4 follows tb3's shape: 4011 to 4015, then 4017, 4018, 4010 and 4019, again with no
        ' 4016 or 4161 block.
        strSql = strSql + ",tb4.J401101 as tb4_J401101"
        strSql = strSql + ",tb4.J401102 as tb4_J401102"
        strSql = strSql + ",tb4.J401103 as tb4_J401103"
        strSql = strSql + ",tb4.J401104 as tb4_J401104"
        strSql = strSql + ",tb4.J401105 as tb4_J401105"
        strSql = strSql + ",tb4.J401106 as tb4_J401106"
        strSql = strSql + ",tb4.J401107 as tb4_J401107"
        strSql = strSql + ",tb4.J401108 as tb4_J401108"
        strSql = strSql + ",tb4.J401109 as tb4_J401109"
        strSql = strSql + ",tb4.J401110 as tb4_J401110"
        strSql = strSql + ",tb4.J401111 as tb4_J401111"
        strSql = strSql + ",tb4.J401112 as tb4_J401112"
        strSql = strSql + ",tb4.J401113 as tb4_J401113"
        strSql = strSql + ",tb4.J401114 as tb4_J401114"
        strSql = strSql + ",tb4.J401115 as tb4_J401115"
        strSql = strSql + ",tb4.J401201 as tb4_J401201"
        strSql = strSql + ",tb4.J401202 as tb4_J401202"
        strSql = strSql + ",tb4.J401203 as tb4_J401203"
        strSql = strSql + ",tb4.J401204 as tb4_J401204"
        strSql = strSql + ",tb4.J401205 as tb4_J401205"
        strSql = strSql + ",tb4.J401206 as tb4_J401206"
        strSql = strSql + ",tb4.J401207 as tb4_J401207"
        strSql = strSql + ",tb4.J401208 as tb4_J401208"
        strSql = strSql + ",tb4.J401209 as tb4_J401209"
        strSql = strSql + ",tb4.J401210 as tb4_J401210"
        strSql = strSql + ",tb4.J401211 as tb4_J401211"
        strSql = strSql + ",tb4.J401212 as tb4_J401212"
        strSql = strSql + ",tb4.J401213 as tb4_J401213"
        strSql = strSql + ",tb4.J401214 as tb4_J401214"
        strSql = strSql + ",tb4.J401215 as tb4_J401215"
        strSql = strSql + ",tb4.J401301 as tb4_J401301"
        strSql = strSql + ",tb4.J401302 as tb4_J401302"
        strSql = strSql + ",tb4.J401303 as tb4_J401303"
        strSql = strSql + ",tb4.J401304 as tb4_J401304"
        strSql = strSql + ",tb4.J401305 as tb4_J401305"
        strSql = strSql + ",tb4.J401306 as tb4_J401306"
        strSql = strSql + ",tb4.J401307 as tb4_J401307"
        strSql = strSql + ",tb4.J401308 as tb4_J401308"
        strSql = strSql + ",tb4.J401309 as tb4_J401309"
        strSql = strSql + ",tb4.J401310 as tb4_J401310"
        strSql = strSql + ",tb4.J401311 as tb4_J401311"
        strSql = strSql + ",tb4.J401312 as tb4_J401312"
        strSql = strSql + ",tb4.J401313 as tb4_J401313"
        strSql = strSql + ",tb4.J401314 as tb4_J401314"
        strSql = strSql + ",tb4.J401315 as tb4_J401315"
        strSql = strSql + ",tb4.J401401 as tb4_J401401"
        strSql = strSql + ",tb4.J401402 as tb4_J401402"
        strSql = strSql + ",tb4.J401403 as tb4_J401403"
        strSql = strSql + ",tb4.J401404 as tb4_J401404"
        strSql = strSql + ",tb4.J401405 as tb4_J401405"
        strSql = strSql + ",tb4.J401406 as tb4_J401406"
        strSql = strSql + ",tb4.J401407 as tb4_J401407"
        strSql = strSql + ",tb4.J401408 as tb4_J401408"
        strSql = strSql + ",tb4.J401409 as tb4_J401409"
        strSql = strSql + ",tb4.J401410 as tb4_J401410"
        strSql = strSql + ",tb4.J401411 as tb4_J401411"
        strSql = strSql + ",tb4.J401412 as tb4_J401412"
        strSql = strSql + ",tb4.J401413 as tb4_J401413"
        strSql = strSql + ",tb4.J401414 as tb4_J401414"
        strSql = strSql + ",tb4.J401415 as tb4_J401415"
        strSql = strSql + ",tb4.J401501 as tb4_J401501"
        strSql = strSql + ",tb4.J401502 as tb4_J401502"
        strSql = strSql + ",tb4.J401503 as tb4_J401503"
        strSql = strSql + ",tb4.J401504 as tb4_J401504"
        strSql = strSql + ",tb4.J401505 as tb4_J401505"
        strSql = strSql + ",tb4.J401506 as tb4_J401506"
        strSql = strSql + ",tb4.J401507 as tb4_J401507"
        strSql = strSql + ",tb4.J401508 as tb4_J401508"
        strSql = strSql + ",tb4.J401509 as tb4_J401509"
        strSql = strSql + ",tb4.J401510 as tb4_J401510"
        strSql = strSql + ",tb4.J401511 as tb4_J401511"
        strSql = strSql + ",tb4.J401512 as tb4_J401512"
        strSql = strSql + ",tb4.J401513 as tb4_J401513"
        strSql = strSql + ",tb4.J401514 as tb4_J401514"
        strSql = strSql + ",tb4.J401515 as tb4_J401515"
        ' Jumps from the 4015 block to 4017, as tb3 does.
        strSql = strSql + ",tb4.J401701 as tb4_J401701"
        strSql = strSql + ",tb4.J401702 as tb4_J401702"
        strSql = strSql + ",tb4.J401703 as tb4_J401703"
        strSql = strSql + ",tb4.J401704 as tb4_J401704"
        strSql = strSql + ",tb4.J401705 as tb4_J401705"
        strSql = strSql + ",tb4.J401706 as tb4_J401706"
        strSql = strSql + ",tb4.J401707 as tb4_J401707"
        strSql = strSql + ",tb4.J401708 as tb4_J401708"
        strSql = strSql + ",tb4.J401709 as tb4_J401709"
        strSql = strSql + ",tb4.J401710 as tb4_J401710"
        strSql = strSql + ",tb4.J401711 as tb4_J401711"
        strSql = strSql + ",tb4.J401712 as tb4_J401712"
        strSql = strSql + ",tb4.J401713 as tb4_J401713"
        strSql = strSql + ",tb4.J401714 as tb4_J401714"
        strSql = strSql + ",tb4.J401715 as tb4_J401715"
        strSql = strSql + ",tb4.J401801 as tb4_J401801"
        strSql = strSql + ",tb4.J401802 as tb4_J401802"
        strSql = strSql + ",tb4.J401803 as tb4_J401803"
        strSql = strSql + ",tb4.J401804 as tb4_J401804"
        strSql = strSql + ",tb4.J401805 as tb4_J401805"
        strSql = strSql + ",tb4.J401806 as tb4_J401806"
        strSql = strSql + ",tb4.J401807 as tb4_J401807"
        strSql = strSql + ",tb4.J401808 as tb4_J401808"
        strSql = strSql + ",tb4.J401809 as tb4_J401809"
        strSql = strSql + ",tb4.J401810 as tb4_J401810"
        strSql = strSql + ",tb4.J401811 as tb4_J401811"
        strSql = strSql + ",tb4.J401812 as tb4_J401812"
        strSql = strSql + ",tb4.J401813 as tb4_J401813"
        strSql = strSql + ",tb4.J401814 as tb4_J401814"
        strSql = strSql + ",tb4.J401815 as tb4_J401815"
        strSql = strSql + ",tb4.J401001 as tb4_J401001"
        strSql = strSql + ",tb4.J401002 as tb4_J401002"
        strSql = strSql + ",tb4.J401003 as tb4_J401003"
        strSql = strSql + ",tb4.J401004 as tb4_J401004"
        strSql = strSql + ",tb4.J401005 as tb4_J401005"
        strSql = strSql + ",tb4.J401006 as tb4_J401006"
        strSql = strSql + ",tb4.J401007 as tb4_J401007"
        strSql = strSql + ",tb4.J401008 as tb4_J401008"
        strSql = strSql + ",tb4.J401009 as tb4_J401009"
        strSql = strSql + ",tb4.J401010 as tb4_J401010"
        strSql = strSql + ",tb4.J401011 as tb4_J401011"
        strSql = strSql + ",tb4.J401012 as tb4_J401012"
        strSql = strSql + ",tb4.J401013 as tb4_J401013"
        strSql = strSql + ",tb4.J401014 as tb4_J401014"
        strSql = strSql + ",tb4.J401015 as tb4_J401015"
        strSql = strSql + ",tb4.J401901 as tb4_J401901"
        strSql = strSql + ",tb4.J401902 as tb4_J401902"
        strSql = strSql + ",tb4.J401903 as tb4_J401903"
        strSql = strSql + ",tb4.J401904 as tb4_J401904"
        strSql = strSql + ",tb4.J401905 as tb4_J401905"
        strSql = strSql + ",tb4.J401906 as tb4_J401906"
        strSql = strSql + ",tb4.J401907 as tb4_J401907"
        strSql = strSql + ",tb4.J401908 as tb4_J401908"
        strSql = strSql + ",tb4.J401909 as tb4_J401909"
        strSql = strSql + ",tb4.J401910 as tb4_J401910"
        strSql = strSql + ",tb4.J401911 as tb4_J401911"
        strSql = strSql + ",tb4.J401912 as tb4_J401912"
        strSql = strSql + ",tb4.J401913 as tb4_J401913"
        strSql = strSql + ",tb4.J401914 as tb4_J401914"
        strSql = strSql + ",tb4.J401915 as tb4_J401915"

        ' Each following column is a separate correlated subquery against JISY08F12B, matched on
        ' the current tb1 row's NENDO, TCD and HCD. A lookup yields null when no row matches, and
        ' the statement fails if more than one row matches, so JISY08F12B must hold at most one
        ' row per key. These aliases carry no table prefix.
        strSql = strSql + ",(select J1501 from JISY08F12B where" & _
                  "  NENDO=tb1.NENDO" & _
                  "  and  TCD=tb1.TCD" & _
                  "  and  HCD=tb1.HCD" & _
                  ") as J1501"
        strSql = strSql + ",(select J1502 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J1502"
        strSql = strSql + ",(select J1503 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J1503"
        ' J1311 is fetched in the middle of the 15xx run. Binding goes by alias, so its position
        ' has no effect.
        strSql = strSql + ",(select J1311 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J1311"
        strSql = strSql + ",(select J1504 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J1504"
        strSql = strSql + ",(select J1505 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J1505"
        strSql = strSql + ",(select J1506 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J1506"
        strSql = strSql + ",(select J1508 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J1508"
        ' The first group has nine lookups: 1501 to 1506, 1311, 1508 and 1509, with no 1507.
        strSql = strSql + ",(select J1509 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J1509"

        ' The second group repeats the first with 2 as the lead digit: 2501 to 2506, 2311, 2508
        ' and 2509.
        strSql = strSql + ",(select J2501 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J2501"
        strSql = strSql + ",(select J2502 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J2502"
        strSql = strSql + ",(select J2503 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J2503"
        strSql = strSql + ",(select J2311 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J2311"
        strSql = strSql + ",(select J2504 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J2504"
        strSql = strSql + ",(select J2505 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J2505"
        strSql = strSql + ",(select J2506 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J2506"
        strSql = strSql + ",(select J2508 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J2508"
        strSql = strSql + ",(select J2509 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J2509"


        ' The third group has seven lookups: 3501 to 3505, 3508 and 3509, with no 3311, 3506 or
        ' 3507 column.
        strSql = strSql + ",(select J3501 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J3501"
        strSql = strSql + ",(select J3502 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J3502"
        strSql = strSql + ",(select J3503 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J3503"
        strSql = strSql + ",(select J3504 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J3504"
        strSql = strSql + ",(select J3505 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J3505"
        strSql = strSql + ",(select J3508 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J3508"
        strSql = strSql + ",(select J3509 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J3509"

        ' The fourth group mirrors the third: 4501 to 4505, 4508 and 4509.
        strSql = strSql + ",(select J4501 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J4501"
        strSql = strSql + ",(select J4502 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J4502"
        strSql = strSql + ",(select J4503 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J4503"
        strSql = strSql + ",(select J4504 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J4504"
        strSql = strSql + ",(select J4505 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J4505"
        strSql = strSql + ",(select J4508 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J4508"
        strSql = strSql + ",(select J4509 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J4509"
        ' J0151 is the only lookup outside the four groups. That makes 33 lookups in all, each
        ' evaluated for every result row.
        strSql = strSql + ",(select J0151 from JISY08F12B where" & _
                          "  NENDO=tb1.NENDO" & _
                          "  and  TCD=tb1.TCD" & _
                          "  and  HCD=tb1.HCD" & _
                          ") as J0151"

        ' Master columns from the left joins below. When no master row exists for a key, these
        ' come back null but the data row is kept.
        strSql = strSql + ", hm1.TNM as hm1_TNM"
        strSql = strSql + ", hm1.HNM as hm1_HNM"
        strSql = strSql + ", tm1.TNM as tm1_TNM"
        ' Produces a three-digit zero-padded code as text: oldhcd when it is greater than zero,
        ' otherwise hcd. With oldhcd 0 or null and hcd 7 the result is "007"; with oldhcd 45 it is
        ' "045". A null oldhcd makes the comparison unknown, so the else branch is taken. FM drops
        ' the blank that to_char would otherwise reserve for a sign.
        strSql = strSql + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' Status columns from the jm1 derived table. They are null for keys with no DIV 'J' row in
        ' 状況F.
        strSql = strSql + ", jm1.印刷F as jm1_印刷F"
        strSql = strSql + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is turned into 24-hour HH24:MI:SS text, so the report receives a string rather
        ' than a time value.
        strSql = strSql + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' One GENGO lookup per date: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for tmpGEN. Each pair
        ' of columns is null when no GENGO range covers its date.
        strSql = strSql + ", gm1.GENGO as gm1_GENGO"
        strSql = strSql + ", gm1.SDATE as gm1_SDATE"
        strSql = strSql + ", gm2.GENGO as gm2_GENGO"
        strSql = strSql + ", gm2.SDATE as gm2_SDATE"
        strSql = strSql + ", gm3.GENGO as gm3_GENGO"
        strSql = strSql + ", gm3.SDATE as gm3_SDATE"

        '入力年月
        Dim tmpGEN As Date
        ' Chooses how far to step back from gﾈﾝｹﾞﾂ: three months when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or in
        ' 1 to 299, otherwise two. HCD 150 or 999 gives three months back; HCD 300 or 500 gives
        ' two. Month arithmetic keeps the day but clamps it to the end of a shorter month, so the
        ' 31st stepped into a 30-day month lands on the 30th. IIf evaluates both DateAdd calls and
        ' returns Object, hence the CType.
        tmpGEN = CType(IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)), Date)
        ' tmpGEN goes in as a quoted literal using the default Date-to-String conversion, which
        ' follows the current culture's format, unlike the fixed yyyyMMdd used in the GENGO joins.
        ' Every row carries it as the text column stuki.
        strSql = strSql + ",'" & tmpGEN & "' as stuki"

        ' tb1 drives the query. The three inner joins keep only keys present in all four tables,
        ' so a key missing from any of tb2 to tb4 drops out of the report entirely.
        strSql = strSql + " from JISYFINP1 as tb1"
        strSql = strSql + " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSql = strSql + " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSql = strSql + " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        ' Left joins keep every data row even without a master entry. 保険者マスタ is matched on TCD and
        ' HCD, and 都道府県ﾏｽﾀ on TCD alone, so each data row is repeated once for every master row
        ' that matches.
        strSql = strSql + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSql = strSql + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping 状況F on all seven selected columns reduces it to distinct combinations. A key
        ' with two different status combinations still yields two jm1 rows, which repeats that
        ' data row.
        strSql = strSql + " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F"
        strSql = strSql + " group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1"
        strSql = strSql + " on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD"
        ' The DIV filter sits in the ON clause, not in WHERE, so a key with no DIV 'J' status row
        ' is kept with null status columns instead of being removed.
        strSql = strSql + " and jm1.DIV='" & "J" & "'"

        ' Each GENGO join is independent of tb1 and picks the rows whose SDATE to EDATE range
        ' contains the given date, compared as yyyyMMdd text. That comparison orders correctly
        ' only when SDATE and EDATE are stored in the same eight-digit form. If two ranges both
        ' cover the date, every result row is doubled.
        strSql = strSql + " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" & " AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql = strSql + " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" & " AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 uses tmpGEN, so it matches the stepped-back month rather than gﾈﾝｹﾞﾂ itself.
        strSql = strSql + " left join GENGO as gm3 on gm3.SDATE <= '" & tmpGEN.ToString("yyyyMMdd") & "'" & " AND gm3.EDATE >= '" & tmpGEN.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with gﾈﾝﾄﾞ as a quoted literal made by the default Date-to-String
        ' conversion, so the text follows the server culture. TCD is compared as a bare number.
        ' HCD is not filtered, so all HCD values under the TCD appear.
        strSql = strSql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSql = strSql + "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows reach the report in ascending HCD order.
        strSql = strSql + " order by tb1.hcd"

        ' The trailing semicolon is part of the text handed to ExecuteSql3.
        strSql = strSql + ";"

        Return strSql
    End Function

    ''' <summary>
    ''' Reports a message by writing an inline script into the response. Because it is called during
    ''' Load, the script lands ahead of the page markup and runs when the browser parses it.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        Dim weblog As String = "<script language=javascript>"

        ' Both messages pass through JavaScriptStringEncode, so quotes, backslashes and line
        ' breaks in them cannot end the single-quoted literal early. The \n between them is a
        ' JavaScript escape, so the alert shows the two messages on separate lines.
        weblog &= "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        weblog &= "</script>"

        ' Goes straight to the output stream, ahead of whatever the page renders afterwards.
        Response.Write(weblog)

    End Sub


End Class
