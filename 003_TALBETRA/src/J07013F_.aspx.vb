' Serves a PDF report for one fiscal year and one TCD value. On load it takes the logged-in user's
' parameter structure from session, copies the values it needs into page fields, and hands them to
' Sql_Select_Set. Sql_Select_Set builds one SELECT that joins the four JISYFINP tables and adds
' lookups on several master tables. Page_Load runs that query over ODBC, binds table 0 of the
' result to the local report J07013F印.rdlc as DataSet1, renders it to PDF with the ReportViewer's
' built-in renderer and writes the bytes straight into the response. Sql_Select_Set reads the page
' fields, so it gives the intended SQL only after Page_Load has filled them; failures in the
' query-and-render block are shown through JMsgBox, and the ODBC connection is closed by the
' Finally block.
Imports Microsoft.Reporting.WebForms

''' <summary>
''' Code-behind for the report page. Web Forms creates a new page instance for each request, so
''' every field below lives only for that request and is filled afresh by Page_Load before anything
''' reads it.
''' </summary>
Public Class J07013F印
    Inherits System.Web.UI.Page

    ' 変数定義
    Dim guserid As String
    ''' <summary>
    ''' Page_Load copies these values out of the session's Param_Struct. Sql_Select_Set reads
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ directly, so they hold their type defaults (0
    ''' and the minimum Date) until that copy has run.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' In the SQL this value never filters rows; it only decides how far w_Gmax looks back. Values
    ''' 1 to 299, 0 and 999 choose three months, and any other value chooses two.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Month date. The era lookup gm2 uses it, and w_Gmax is derived from it by stepping back two
    ''' or three months.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Fiscal-year date. It filters tb1.NENDO, selects the era row gm1, and its four-digit year is
    ''' the first part of gchkkey.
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
    ''' Composite text built in Page_Load from the year, the month, both codes and gdiv, each at a
    ''' fixed width.
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' In VB the bound 8 is the upper index, so this array has nine slots, 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    ' 共通クラスのインスタンス作成
    Dim cm As New ClsCommon()
    '   共通クラス(ClsCommon)で定義している構造体
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs once per request and produces the whole response, in this order: session check,
    ''' parameter copy, SQL build, query, PDF render and binary write.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing Param entry is treated as an expired or absent login.
        If (Session.Item("Param") Is Nothing) Then              'セッション情報なし(未ログイン)
            ' Response.Redirect with only a URL ends the response by raising ThreadAbortException,
            ' so nothing below runs for a visitor without session data. This call sits outside the
            ' Try, so the ThreadAbortException handler below never sees it.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout") 'ログインページへ
        Else
            ' The session value must be a ClsCommon.Param_Struct. Any other type makes CType throw
            ' here, outside the Try, so that error is not routed to JMsgBox.
            Me.pm = CType(Session.Item("Param"), ClsCommon.Param_Struct)    'ログイン時のパラメーター情報
        End If

        ' 引数セット
        guserid = Me.pm.guserid         'ログインID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ     '導入団体．都道府県ｺｰﾄﾞ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ       '導入団体．保険者ｺｰﾄﾞ
        gﾈﾝｹﾞﾂ = Me.pm.gﾈﾝｹﾞﾂ                   '年月
        gﾈﾝﾄﾞ = Me.pm.gﾈﾝﾄﾞ                     '年度
        gdiv = Me.pm.gdiv                       '処理区分
        gmenu = Me.pm.gmenu                     'メニューID
        gikbn1 = Me.pm.gikbn1                   '一覧区分１
        gikbn2 = Me.pm.gikbn2                   '一覧区分２
        gikbn3 = Me.pm.gikbn3                   '一覧区分３
        gskbn1 = Me.pm.gskbn1                   '一覧表示区分１
        gskbn2 = Me.pm.gskbn2                   '一覧表示区分２
        gskbn3 = Me.pm.gskbn3                   '一覧表示区分３

        ' Fixed-width key: the four-digit year of gﾈﾝﾄﾞ, the six-digit year-month of gﾈﾝｹﾞﾂ, then
        ' the two codes padded to 2 and 3 digits and gdiv padded to 2. Example: gﾈﾝﾄﾞ 2020-04-01,
        ' gﾈﾝｹﾞﾂ 2020-06-01, codes 5 and 12 and gdiv 3 give "2020"+"202006"+"05"+"012"+"03" =
        ' 20202020060501203, 17 characters. A value wider than its pad, such as a code of 1234,
        ' simply makes the string longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        '--------------------------------------------------
        'レポートデータソース
        '--------------------------------------------------
        Dim mpath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath() & "/")
        ' Created before the Try so that the Finally block can call Disconnect on it even when
        ' Connect fails.
        Dim cn As New OdbcDbIf
        ' The name the report binds to is the one set on rds1 below, not this DataSet's name. This
        ' reference is replaced by whatever ExecuteSql3 returns.
        Dim dsOdbc As New DataSet("DataSet1")
        ' Carries the query result into the report. Page_Load sets its Name and Value and then
        ' registers it with the local report.
        Dim rds1 As New ReportDataSource
        Dim cmd As String

        ' The SQL is built before connecting, from the fields filled above. Sql_Select_Set takes
        ' no parameters and writes these values straight into the statement text.
        cmd = Sql_Select_Set()

        Try
            ' An exception here skips straight to the general Catch, and Finally still calls
            ' Disconnect.
            cn.Connect("kokuho", "kokuho", "kokuho", -1)

            ' The whole report comes from this one statement. Tables(0) below requires the
            ' returned DataSet to hold at least one table.
            dsOdbc = cn.ExecuteSql3(cmd, -1)

            ' Reset clears any report definition and data sources the control already holds, so
            ' the path and the single data source set next are the only ones in force.
            ReportViewer1.Reset()
            ' mpath is the physical folder of the application root, from Server.MapPath on the
            ' application path plus a slash. The .rdlc file must sit directly in that folder.
            ReportViewer1.LocalReport.ReportPath = mpath & "J07013F印.rdlc"

            ' A local report matches data sources by name, so this string must equal the dataset
            ' name declared inside J07013F印.rdlc. The query's column aliases must also match the
            ' fields that dataset declares.
            rds1.Name = "DataSet1"
            ' Only the first table is bound: one row per joined record, ordered by tb1.hcd.
            rds1.Value = dsOdbc.Tables(0)
            ' The source is added after Reset and after ReportPath is set, so it belongs to this
            ' report definition.
            ReportViewer1.LocalReport.DataSources.Add(rds1)

            'Microsoft Report Viewer 内蔵の Render を使って PDF を出力

            Dim mimeType As String
            Dim encoding As String
            Dim filenameExtension As String
            Dim streamids As String()
            Dim warnings As Warning()


            ' Renders the whole report to PDF in memory. Passing Nothing as device info keeps the
            ' renderer's defaults. The five ByRef variables receive the MIME type, encoding,
            ' extension, stream ids and warnings.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF",
                            Nothing, mimeType, encoding, filenameExtension,
                            streamids, warnings)

            ' The body that follows is raw PDF bytes, so the content type is set before anything
            ' is written.
            Response.ContentType = "Application/pdf"

            ' Writes the rendered bytes directly into the response buffer, with no file on disk in
            ' between.
            Response.BinaryWrite(bytes)

            ' Response.End flushes the PDF and stops the request by raising ThreadAbortException.
            ' Control then goes to the Catch for that type and on to Finally, and the empty
            ' handler keeps the abort from being shown as an error.
            Response.End()

            dsOdbc.Dispose()

            rds1 = Nothing

        Catch thrEx As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure (connect, query, missing report file or render) lands here. It is
            ' shown as a browser alert with the method name on the first line and the exception
            ' text on the second.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every exit from the Try, including the ThreadAbortException raised by
            ' Response.End, so the connection is closed both after the PDF is sent and after an
            ' error.
            cn.Disconnect()
        End Try

    End Sub

    '************************************************************************************************
    '機能：ﾚｲｱｳﾄ参照用ｻﾌﾞﾙｰﾁﾝ
    '引数：Non
    '戻値：Non
    '機能：Sql_Select文編集
    '************************************************************************************************
    Private Function Sql_Select_Set() As String
        ' Builds one SELECT by appending fragments in a fixed order: select list, FROM with joins,
        ' WHERE, ORDER BY, then a closing semicolon. Each fragment after the first starts with a
        ' comma or a space, so plain concatenation keeps tokens apart; a new fragment needs the
        ' same leading separator.
        Dim w_Sql As String = ""
        '---------------------------------------------------------------------------------------------
        w_Sql = "select "
        ' The three key columns of tb1. NENDO, TCD and HCD are also the join keys for every other
        ' table and subquery below.
        w_Sql &= " tb1.TCD as tb1_TCD"
        w_Sql &= ",tb1.HCD as tb1_HCD"
        w_Sql &= ",tb1.NENDO as tb1_NENDO"
        ' tb1 columns come in groups of fifteen, suffixes 01 to 15. The groups run 11 to 18, then
        ' 10, then 19, ten groups and 150 columns. Each alias is the table alias, an underscore
        ' and the column name, and these aliases are the field names the report receives.
        w_Sql &= ",tb1.J101101 as tb1_J101101"
        w_Sql &= ",tb1.J101102 as tb1_J101102"
        w_Sql &= ",tb1.J101103 as tb1_J101103"
        w_Sql &= ",tb1.J101104 as tb1_J101104"
        w_Sql &= ",tb1.J101105 as tb1_J101105"
        w_Sql &= ",tb1.J101106 as tb1_J101106"
        w_Sql &= ",tb1.J101107 as tb1_J101107"
        w_Sql &= ",tb1.J101108 as tb1_J101108"
        w_Sql &= ",tb1.J101109 as tb1_J101109"
        w_Sql &= ",tb1.J101110 as tb1_J101110"
        w_Sql &= ",tb1.J101111 as tb1_J101111"
        w_Sql &= ",tb1.J101112 as tb1_J101112"
        w_Sql &= ",tb1.J101113 as tb1_J101113"
        w_Sql &= ",tb1.J101114 as tb1_J101114"
        w_Sql &= ",tb1.J101115 as tb1_J101115"
        w_Sql &= ",tb1.J101201 as tb1_J101201"
        w_Sql &= ",tb1.J101202 as tb1_J101202"
        w_Sql &= ",tb1.J101203 as tb1_J101203"
        w_Sql &= ",tb1.J101204 as tb1_J101204"
        w_Sql &= ",tb1.J101205 as tb1_J101205"
        w_Sql &= ",tb1.J101206 as tb1_J101206"
        w_Sql &= ",tb1.J101207 as tb1_J101207"
        w_Sql &= ",tb1.J101208 as tb1_J101208"
        w_Sql &= ",tb1.J101209 as tb1_J101209"
        w_Sql &= ",tb1.J101210 as tb1_J101210"
        w_Sql &= ",tb1.J101211 as tb1_J101211"
        w_Sql &= ",tb1.J101212 as tb1_J101212"
        w_Sql &= ",tb1.J101213 as tb1_J101213"
        w_Sql &= ",tb1.J101214 as tb1_J101214"
        w_Sql &= ",tb1.J101215 as tb1_J101215"
        w_Sql &= ",tb1.J101301 as tb1_J101301"
        w_Sql &= ",tb1.J101302 as tb1_J101302"
        w_Sql &= ",tb1.J101303 as tb1_J101303"
        w_Sql &= ",tb1.J101304 as tb1_J101304"
        w_Sql &= ",tb1.J101305 as tb1_J101305"
        w_Sql &= ",tb1.J101306 as tb1_J101306"
        w_Sql &= ",tb1.J101307 as tb1_J101307"
        w_Sql &= ",tb1.J101308 as tb1_J101308"
        w_Sql &= ",tb1.J101309 as tb1_J101309"
        w_Sql &= ",tb1.J101310 as tb1_J101310"
        w_Sql &= ",tb1.J101311 as tb1_J101311"
        w_Sql &= ",tb1.J101312 as tb1_J101312"
        w_Sql &= ",tb1.J101313 as tb1_J101313"
        w_Sql &= ",tb1.J101314 as tb1_J101314"
        w_Sql &= ",tb1.J101315 as tb1_J101315"
        w_Sql &= ",tb1.J101401 as tb1_J101401"
        w_Sql &= ",tb1.J101402 as tb1_J101402"
        w_Sql &= ",tb1.J101403 as tb1_J101403"
        w_Sql &= ",tb1.J101404 as tb1_J101404"
        w_Sql &= ",tb1.J101405 as tb1_J101405"
        w_Sql &= ",tb1.J101406 as tb1_J101406"
        w_Sql &= ",tb1.J101407 as tb1_J101407"
        w_Sql &= ",tb1.J101408 as tb1_J101408"
        w_Sql &= ",tb1.J101409 as tb1_J101409"
        w_Sql &= ",tb1.J101410 as tb1_J101410"
        w_Sql &= ",tb1.J101411 as tb1_J101411"
        w_Sql &= ",tb1.J101412 as tb1_J101412"
        w_Sql &= ",tb1.J101413 as tb1_J101413"
        w_Sql &= ",tb1.J101414 as tb1_J101414"
        w_Sql &= ",tb1.J101415 as tb1_J101415"
        w_Sql &= ",tb1.J101501 as tb1_J101501"
        w_Sql &= ",tb1.J101502 as tb1_J101502"
        w_Sql &= ",tb1.J101503 as tb1_J101503"
        w_Sql &= ",tb1.J101504 as tb1_J101504"
        w_Sql &= ",tb1.J101505 as tb1_J101505"
        w_Sql &= ",tb1.J101506 as tb1_J101506"
        w_Sql &= ",tb1.J101507 as tb1_J101507"
        w_Sql &= ",tb1.J101508 as tb1_J101508"
        w_Sql &= ",tb1.J101509 as tb1_J101509"
        w_Sql &= ",tb1.J101510 as tb1_J101510"
        w_Sql &= ",tb1.J101511 as tb1_J101511"
        w_Sql &= ",tb1.J101512 as tb1_J101512"
        w_Sql &= ",tb1.J101513 as tb1_J101513"
        w_Sql &= ",tb1.J101514 as tb1_J101514"
        w_Sql &= ",tb1.J101515 as tb1_J101515"
        w_Sql &= ",tb1.J101601 as tb1_J101601"
        w_Sql &= ",tb1.J101602 as tb1_J101602"
        w_Sql &= ",tb1.J101603 as tb1_J101603"
        w_Sql &= ",tb1.J101604 as tb1_J101604"
        w_Sql &= ",tb1.J101605 as tb1_J101605"
        w_Sql &= ",tb1.J101606 as tb1_J101606"
        w_Sql &= ",tb1.J101607 as tb1_J101607"
        w_Sql &= ",tb1.J101608 as tb1_J101608"
        w_Sql &= ",tb1.J101609 as tb1_J101609"
        w_Sql &= ",tb1.J101610 as tb1_J101610"
        w_Sql &= ",tb1.J101611 as tb1_J101611"
        w_Sql &= ",tb1.J101612 as tb1_J101612"
        w_Sql &= ",tb1.J101613 as tb1_J101613"
        w_Sql &= ",tb1.J101614 as tb1_J101614"
        w_Sql &= ",tb1.J101615 as tb1_J101615"
        w_Sql &= ",tb1.J101701 as tb1_J101701"
        w_Sql &= ",tb1.J101702 as tb1_J101702"
        w_Sql &= ",tb1.J101703 as tb1_J101703"
        w_Sql &= ",tb1.J101704 as tb1_J101704"
        w_Sql &= ",tb1.J101705 as tb1_J101705"
        w_Sql &= ",tb1.J101706 as tb1_J101706"
        w_Sql &= ",tb1.J101707 as tb1_J101707"
        w_Sql &= ",tb1.J101708 as tb1_J101708"
        w_Sql &= ",tb1.J101709 as tb1_J101709"
        w_Sql &= ",tb1.J101710 as tb1_J101710"
        w_Sql &= ",tb1.J101711 as tb1_J101711"
        w_Sql &= ",tb1.J101712 as tb1_J101712"
        w_Sql &= ",tb1.J101713 as tb1_J101713"
        w_Sql &= ",tb1.J101714 as tb1_J101714"
        w_Sql &= ",tb1.J101715 as tb1_J101715"
        w_Sql &= ",tb1.J101801 as tb1_J101801"
        w_Sql &= ",tb1.J101802 as tb1_J101802"
        w_Sql &= ",tb1.J101803 as tb1_J101803"
        w_Sql &= ",tb1.J101804 as tb1_J101804"
        w_Sql &= ",tb1.J101805 as tb1_J101805"
        w_Sql &= ",tb1.J101806 as tb1_J101806"
        w_Sql &= ",tb1.J101807 as tb1_J101807"
        w_Sql &= ",tb1.J101808 as tb1_J101808"
        w_Sql &= ",tb1.J101809 as tb1_J101809"
        w_Sql &= ",tb1.J101810 as tb1_J101810"
        w_Sql &= ",tb1.J101811 as tb1_J101811"
        w_Sql &= ",tb1.J101812 as tb1_J101812"
        w_Sql &= ",tb1.J101813 as tb1_J101813"
        w_Sql &= ",tb1.J101814 as tb1_J101814"
        w_Sql &= ",tb1.J101815 as tb1_J101815"
        w_Sql &= ",tb1.J101001 as tb1_J101001"
        w_Sql &= ",tb1.J101002 as tb1_J101002"
        w_Sql &= ",tb1.J101003 as tb1_J101003"
        w_Sql &= ",tb1.J101004 as tb1_J101004"
        w_Sql &= ",tb1.J101005 as tb1_J101005"
        w_Sql &= ",tb1.J101006 as tb1_J101006"
        w_Sql &= ",tb1.J101007 as tb1_J101007"
        w_Sql &= ",tb1.J101008 as tb1_J101008"
        w_Sql &= ",tb1.J101009 as tb1_J101009"
        w_Sql &= ",tb1.J101010 as tb1_J101010"
        w_Sql &= ",tb1.J101011 as tb1_J101011"
        w_Sql &= ",tb1.J101012 as tb1_J101012"
        w_Sql &= ",tb1.J101013 as tb1_J101013"
        w_Sql &= ",tb1.J101014 as tb1_J101014"
        w_Sql &= ",tb1.J101015 as tb1_J101015"
        w_Sql &= ",tb1.J101901 as tb1_J101901"
        w_Sql &= ",tb1.J101902 as tb1_J101902"
        w_Sql &= ",tb1.J101903 as tb1_J101903"
        w_Sql &= ",tb1.J101904 as tb1_J101904"
        w_Sql &= ",tb1.J101905 as tb1_J101905"
        w_Sql &= ",tb1.J101906 as tb1_J101906"
        w_Sql &= ",tb1.J101907 as tb1_J101907"
        w_Sql &= ",tb1.J101908 as tb1_J101908"
        w_Sql &= ",tb1.J101909 as tb1_J101909"
        w_Sql &= ",tb1.J101910 as tb1_J101910"
        w_Sql &= ",tb1.J101911 as tb1_J101911"
        w_Sql &= ",tb1.J101912 as tb1_J101912"
        w_Sql &= ",tb1.J101913 as tb1_J101913"
        w_Sql &= ",tb1.J101914 as tb1_J101914"
        w_Sql &= ",tb1.J101915 as tb1_J101915"
        ' tb2 repeats tb1's layout with the prefix J201: ten groups of fifteen, 150 columns, in
        ' the same group order.
        w_Sql &= ",tb2.J201101 as tb2_J201101"
        w_Sql &= ",tb2.J201102 as tb2_J201102"
        w_Sql &= ",tb2.J201103 as tb2_J201103"
        w_Sql &= ",tb2.J201104 as tb2_J201104"
        w_Sql &= ",tb2.J201105 as tb2_J201105"
        w_Sql &= ",tb2.J201106 as tb2_J201106"
        w_Sql &= ",tb2.J201107 as tb2_J201107"
        w_Sql &= ",tb2.J201108 as tb2_J201108"
        w_Sql &= ",tb2.J201109 as tb2_J201109"
        w_Sql &= ",tb2.J201110 as tb2_J201110"
        w_Sql &= ",tb2.J201111 as tb2_J201111"
        w_Sql &= ",tb2.J201112 as tb2_J201112"
        w_Sql &= ",tb2.J201113 as tb2_J201113"
        w_Sql &= ",tb2.J201114 as tb2_J201114"
        w_Sql &= ",tb2.J201115 as tb2_J201115"
        w_Sql &= ",tb2.J201201 as tb2_J201201"
        w_Sql &= ",tb2.J201202 as tb2_J201202"
        w_Sql &= ",tb2.J201203 as tb2_J201203"
        w_Sql &= ",tb2.J201204 as tb2_J201204"
        w_Sql &= ",tb2.J201205 as tb2_J201205"
        w_Sql &= ",tb2.J201206 as tb2_J201206"
        w_Sql &= ",tb2.J201207 as tb2_J201207"
        w_Sql &= ",tb2.J201208 as tb2_J201208"
        w_Sql &= ",tb2.J201209 as tb2_J201209"
        w_Sql &= ",tb2.J201210 as tb2_J201210"
        w_Sql &= ",tb2.J201211 as tb2_J201211"
        w_Sql &= ",tb2.J201212 as tb2_J201212"
        w_Sql &= ",tb2.J201213 as tb2_J201213"
        w_Sql &= ",tb2.J201214 as tb2_J201214"
        w_Sql &= ",tb2.J201215 as tb2_J201215"
        w_Sql &= ",tb2.J201301 as tb2_J201301"
        w_Sql &= ",tb2.J201302 as tb2_J201302"
        w_Sql &= ",tb2.J201303 as tb2_J201303"
        w_Sql &= ",tb2.J201304 as tb2_J201304"
        w_Sql &= ",tb2.J201305 as tb2_J201305"
        w_Sql &= ",tb2.J201306 as tb2_J201306"
        w_Sql &= ",tb2.J201307 as tb2_J201307"
        w_Sql &= ",tb2.J201308 as tb2_J201308"
        w_Sql &= ",tb2.J201309 as tb2_J201309"
        w_Sql &= ",tb2.J201310 as tb2_J201310"
        w_Sql &= ",tb2.J201311 as tb2_J201311"
        w_Sql &= ",tb2.J201312 as tb2_J201312"
        w_Sql &= ",tb2.J201313 as tb2_J201313"
        w_Sql &= ",tb2.J201314 as tb2_J201314"
        w_Sql &= ",tb2.J201315 as tb2_J201315"
        w_Sql &= ",tb2.J201401 as tb2_J201401"
        w_Sql &= ",tb2.J201402 as tb2_J201402"
        w_Sql &= ",tb2.J201403 as tb2_J201403"
        w_Sql &= ",tb2.J201404 as tb2_J201404"
        w_Sql &= ",tb2.J201405 as tb2_J201405"
        w_Sql &= ",tb2.J201406 as tb2_J201406"
        w_Sql &= ",tb2.J201407 as tb2_J201407"
        w_Sql &= ",tb2.J201408 as tb2_J201408"
        w_Sql &= ",tb2.J201409 as tb2_J201409"
        w_Sql &= ",tb2.J201410 as tb2_J201410"
        w_Sql &= ",tb2.J201411 as tb2_J201411"
        w_Sql &= ",tb2.J201412 as tb2_J201412"
        w_Sql &= ",tb2.J201413 as tb2_J201413"
        w_Sql &= ",tb2.J201414 as tb2_J201414"
        w_Sql &= ",tb2.J201415 as tb2_J201415"
        w_Sql &= ",tb2.J201501 as tb2_J201501"
        w_Sql &= ",tb2.J201502 as tb2_J201502"
        w_Sql &= ",tb2.J201503 as tb2_J201503"
        w_Sql &= ",tb2.J201504 as tb2_J201504"
        w_Sql &= ",tb2.J201505 as tb2_J201505"
        w_Sql &= ",tb2.J201506 as tb2_J201506"
        w_Sql &= ",tb2.J201507 as tb2_J201507"
        w_Sql &= ",tb2.J201508 as tb2_J201508"
        w_Sql &= ",tb2.J201509 as tb2_J201509"
        w_Sql &= ",tb2.J201510 as tb2_J201510"
        w_Sql &= ",tb2.J201511 as tb2_J201511"
        w_Sql &= ",tb2.J201512 as tb2_J201512"
        w_Sql &= ",tb2.J201513 as tb2_J201513"
        w_Sql &= ",tb2.J201514 as tb2_J201514"
        w_Sql &= ",tb2.J201515 as tb2_J201515"
        w_Sql &= ",tb2.J201601 as tb2_J201601"
        w_Sql &= ",tb2.J201602 as tb2_J201602"
        w_Sql &= ",tb2.J201603 as tb2_J201603"
        w_Sql &= ",tb2.J201604 as tb2_J201604"
        w_Sql &= ",tb2.J201605 as tb2_J201605"
        w_Sql &= ",tb2.J201606 as tb2_J201606"
        w_Sql &= ",tb2.J201607 as tb2_J201607"
        w_Sql &= ",tb2.J201608 as tb2_J201608"
        w_Sql &= ",tb2.J201609 as tb2_J201609"
        w_Sql &= ",tb2.J201610 as tb2_J201610"
        w_Sql &= ",tb2.J201611 as tb2_J201611"
        w_Sql &= ",tb2.J201612 as tb2_J201612"
        w_Sql &= ",tb2.J201613 as tb2_J201613"
        w_Sql &= ",tb2.J201614 as tb2_J201614"
        w_Sql &= ",tb2.J201615 as tb2_J201615"
        w_Sql &= ",tb2.J201701 as tb2_J201701"
        w_Sql &= ",tb2.J201702 as tb2_J201702"
        w_Sql &= ",tb2.J201703 as tb2_J201703"
        w_Sql &= ",tb2.J201704 as tb2_J201704"
        w_Sql &= ",tb2.J201705 as tb2_J201705"
        w_Sql &= ",tb2.J201706 as tb2_J201706"
        w_Sql &= ",tb2.J201707 as tb2_J201707"
        w_Sql &= ",tb2.J201708 as tb2_J201708"
        w_Sql &= ",tb2.J201709 as tb2_J201709"
        w_Sql &= ",tb2.J201710 as tb2_J201710"
        w_Sql &= ",tb2.J201711 as tb2_J201711"
        w_Sql &= ",tb2.J201712 as tb2_J201712"
        w_Sql &= ",tb2.J201713 as tb2_J201713"
        w_Sql &= ",tb2.J201714 as tb2_J201714"
        w_Sql &= ",tb2.J201715 as tb2_J201715"
        w_Sql &= ",tb2.J201801 as tb2_J201801"
        w_Sql &= ",tb2.J201802 as tb2_J201802"
        w_Sql &= ",tb2.J201803 as tb2_J201803"
        w_Sql &= ",tb2.J201804 as tb2_J201804"
        w_Sql &= ",tb2.J201805 as tb2_J201805"
        w_Sql &= ",tb2.J201806 as tb2_J201806"
        w_Sql &= ",tb2.J201807 as tb2_J201807"
        w_Sql &= ",tb2.J201808 as tb2_J201808"
        w_Sql &= ",tb2.J201809 as tb2_J201809"
        w_Sql &= ",tb2.J201810 as tb2_J201810"
        w_Sql &= ",tb2.J201811 as tb2_J201811"
        w_Sql &= ",tb2.J201812 as tb2_J201812"
        w_Sql &= ",tb2.J201813 as tb2_J201813"
        w_Sql &= ",tb2.J201814 as tb2_J201814"
        w_Sql &= ",tb2.J201815 as tb2_J201815"
        w_Sql &= ",tb2.J201001 as tb2_J201001"
        w_Sql &= ",tb2.J201002 as tb2_J201002"
        w_Sql &= ",tb2.J201003 as tb2_J201003"
        w_Sql &= ",tb2.J201004 as tb2_J201004"
        w_Sql &= ",tb2.J201005 as tb2_J201005"
        w_Sql &= ",tb2.J201006 as tb2_J201006"
        w_Sql &= ",tb2.J201007 as tb2_J201007"
        w_Sql &= ",tb2.J201008 as tb2_J201008"
        w_Sql &= ",tb2.J201009 as tb2_J201009"
        w_Sql &= ",tb2.J201010 as tb2_J201010"
        w_Sql &= ",tb2.J201011 as tb2_J201011"
        w_Sql &= ",tb2.J201012 as tb2_J201012"
        w_Sql &= ",tb2.J201013 as tb2_J201013"
        w_Sql &= ",tb2.J201014 as tb2_J201014"
        w_Sql &= ",tb2.J201015 as tb2_J201015"
        w_Sql &= ",tb2.J201901 as tb2_J201901"
        w_Sql &= ",tb2.J201902 as tb2_J201902"
        w_Sql &= ",tb2.J201903 as tb2_J201903"
        w_Sql &= ",tb2.J201904 as tb2_J201904"
        w_Sql &= ",tb2.J201905 as tb2_J201905"
        w_Sql &= ",tb2.J201906 as tb2_J201906"
        w_Sql &= ",tb2.J201907 as tb2_J201907"
        w_Sql &= ",tb2.J201908 as tb2_J201908"
        w_Sql &= ",tb2.J201909 as tb2_J201909"
        w_Sql &= ",tb2.J201910 as tb2_J201910"
        w_Sql &= ",tb2.J201911 as tb2_J201911"
        w_Sql &= ",tb2.J201912 as tb2_J201912"
        w_Sql &= ",tb2.J201913 as tb2_J201913"
        w_Sql &= ",tb2.J201914 as tb2_J201914"
        w_Sql &= ",tb2.J201915 as tb2_J201915"
        ' tb3 has nine groups. After J3015xx it jumps to J3017xx, so it has no 16 group and gives
        ' 135 columns.
        w_Sql &= ",tb3.J301101 as tb3_J301101"
        w_Sql &= ",tb3.J301102 as tb3_J301102"
        w_Sql &= ",tb3.J301103 as tb3_J301103"
        w_Sql &= ",tb3.J301104 as tb3_J301104"
        w_Sql &= ",tb3.J301105 as tb3_J301105"
        w_Sql &= ",tb3.J301106 as tb3_J301106"
        w_Sql &= ",tb3.J301107 as tb3_J301107"
        w_Sql &= ",tb3.J301108 as tb3_J301108"
        w_Sql &= ",tb3.J301109 as tb3_J301109"
        w_Sql &= ",tb3.J301110 as tb3_J301110"
        w_Sql &= ",tb3.J301111 as tb3_J301111"
        w_Sql &= ",tb3.J301112 as tb3_J301112"
        w_Sql &= ",tb3.J301113 as tb3_J301113"
        w_Sql &= ",tb3.J301114 as tb3_J301114"
        w_Sql &= ",tb3.J301115 as tb3_J301115"
        w_Sql &= ",tb3.J301201 as tb3_J301201"
        w_Sql &= ",tb3.J301202 as tb3_J301202"
        w_Sql &= ",tb3.J301203 as tb3_J301203"
        w_Sql &= ",tb3.J301204 as tb3_J301204"
        w_Sql &= ",tb3.J301205 as tb3_J301205"
        w_Sql &= ",tb3.J301206 as tb3_J301206"
        w_Sql &= ",tb3.J301207 as tb3_J301207"
        w_Sql &= ",tb3.J301208 as tb3_J301208"
        w_Sql &= ",tb3.J301209 as tb3_J301209"
        w_Sql &= ",tb3.J301210 as tb3_J301210"
        w_Sql &= ",tb3.J301211 as tb3_J301211"
        w_Sql &= ",tb3.J301212 as tb3_J301212"
        w_Sql &= ",tb3.J301213 as tb3_J301213"
        w_Sql &= ",tb3.J301214 as tb3_J301214"
        w_Sql &= ",tb3.J301215 as tb3_J301215"
        w_Sql &= ",tb3.J301301 as tb3_J301301"
        w_Sql &= ",tb3.J301302 as tb3_J301302"
        w_Sql &= ",tb3.J301303 as tb3_J301303"
        w_Sql &= ",tb3.J301304 as tb3_J301304"
        w_Sql &= ",tb3.J301305 as tb3_J301305"
        w_Sql &= ",tb3.J301306 as tb3_J301306"
        w_Sql &= ",tb3.J301307 as tb3_J301307"
        w_Sql &= ",tb3.J301308 as tb3_J301308"
        w_Sql &= ",tb3.J301309 as tb3_J301309"
        w_Sql &= ",tb3.J301310 as tb3_J301310"
        w_Sql &= ",tb3.J301311 as tb3_J301311"
        w_Sql &= ",tb3.J301312 as tb3_J301312"
        w_Sql &= ",tb3.J301313 as tb3_J301313"
        w_Sql &= ",tb3.J301314 as tb3_J301314"
        w_Sql &= ",tb3.J301315 as tb3_J301315"
        w_Sql &= ",tb3.J301401 as tb3_J301401"
        w_Sql &= ",tb3.J301402 as tb3_J301402"
        w_Sql &= ",tb3.J301403 as tb3_J301403"
        w_Sql &= ",tb3.J301404 as tb3_J301404"
        w_Sql &= ",tb3.J301405 as tb3_J301405"
        w_Sql &= ",tb3.J301406 as tb3_J301406"
        w_Sql &= ",tb3.J301407 as tb3_J301407"
        w_Sql &= ",tb3.J301408 as tb3_J301408"
        w_Sql &= ",tb3.J301409 as tb3_J301409"
        w_Sql &= ",tb3.J301410 as tb3_J301410"
        w_Sql &= ",tb3.J301411 as tb3_J301411"
        w_Sql &= ",tb3.J301412 as tb3_J301412"
        w_Sql &= ",tb3.J301413 as tb3_J301413"
        w_Sql &= ",tb3.J301414 as tb3_J301414"
        w_Sql &= ",tb3.J301415 as tb3_J301415"
        w_Sql &= ",tb3.J301501 as tb3_J301501"
        w_Sql &= ",tb3.J301502 as tb3_J301502"
        w_Sql &= ",tb3.J301503 as tb3_J301503"
        w_Sql &= ",tb3.J301504 as tb3_J301504"
        w_Sql &= ",tb3.J301505 as tb3_J301505"
        w_Sql &= ",tb3.J301506 as tb3_J301506"
        w_Sql &= ",tb3.J301507 as tb3_J301507"
        w_Sql &= ",tb3.J301508 as tb3_J301508"
        w_Sql &= ",tb3.J301509 as tb3_J301509"
        w_Sql &= ",tb3.J301510 as tb3_J301510"
        w_Sql &= ",tb3.J301511 as tb3_J301511"
        w_Sql &= ",tb3.J301512 as tb3_J301512"
        w_Sql &= ",tb3.J301513 as tb3_J301513"
        w_Sql &= ",tb3.J301514 as tb3_J301514"
        w_Sql &= ",tb3.J301515 as tb3_J301515"
        w_Sql &= ",tb3.J301701 as tb3_J301701"
        w_Sql &= ",tb3.J301702 as tb3_J301702"
        w_Sql &= ",tb3.J301703 as tb3_J301703"
        w_Sql &= ",tb3.J301704 as tb3_J301704"
        w_Sql &= ",tb3.J301705 as tb3_J301705"
        w_Sql &= ",tb3.J301706 as tb3_J301706"
        w_Sql &= ",tb3.J301707 as tb3_J301707"
        w_Sql &= ",tb3.J301708 as tb3_J301708"
        w_Sql &= ",tb3.J301709 as tb3_J301709"
        w_Sql &= ",tb3.J301710 as tb3_J301710"
        w_Sql &= ",tb3.J301711 as tb3_J301711"
        w_Sql &= ",tb3.J301712 as tb3_J301712"
        w_Sql &= ",tb3.J301713 as tb3_J301713"
        w_Sql &= ",tb3.J301714 as tb3_J301714"
        w_Sql &= ",tb3.J301715 as tb3_J301715"
        w_Sql &= ",tb3.J301801 as tb3_J301801"
        w_Sql &= ",tb3.J301802 as tb3_J301802"
        w_Sql &= ",tb3.J301803 as tb3_J301803"
        w_Sql &= ",tb3.J301804 as tb3_J301804"
        w_Sql &= ",tb3.J301805 as tb3_J301805"
        w_Sql &= ",tb3.J301806 as tb3_J301806"
        w_Sql &= ",tb3.J301807 as tb3_J301807"
        w_Sql &= ",tb3.J301808 as tb3_J301808"
        w_Sql &= ",tb3.J301809 as tb3_J301809"
        w_Sql &= ",tb3.J301810 as tb3_J301810"
        w_Sql &= ",tb3.J301811 as tb3_J301811"
        w_Sql &= ",tb3.J301812 as tb3_J301812"
        w_Sql &= ",tb3.J301813 as tb3_J301813"
        w_Sql &= ",tb3.J301814 as tb3_J301814"
        w_Sql &= ",tb3.J301815 as tb3_J301815"
        w_Sql &= ",tb3.J301001 as tb3_J301001"
        w_Sql &= ",tb3.J301002 as tb3_J301002"
        w_Sql &= ",tb3.J301003 as tb3_J301003"
        w_Sql &= ",tb3.J301004 as tb3_J301004"
        w_Sql &= ",tb3.J301005 as tb3_J301005"
        w_Sql &= ",tb3.J301006 as tb3_J301006"
        w_Sql &= ",tb3.J301007 as tb3_J301007"
        w_Sql &= ",tb3.J301008 as tb3_J301008"
        w_Sql &= ",tb3.J301009 as tb3_J301009"
        w_Sql &= ",tb3.J301010 as tb3_J301010"
        w_Sql &= ",tb3.J301011 as tb3_J301011"
        w_Sql &= ",tb3.J301012 as tb3_J301012"
        w_Sql &= ",tb3.J301013 as tb3_J301013"
        w_Sql &= ",tb3.J301014 as tb3_J301014"
        w_Sql &= ",tb3.J301015 as tb3_J301015"
        w_Sql &= ",tb3.J301901 as tb3_J301901"
        w_Sql &= ",tb3.J301902 as tb3_J301902"
        w_Sql &= ",tb3.J301903 as tb3_J301903"
        w_Sql &= ",tb3.J301904 as tb3_J301904"
        w_Sql &= ",tb3.J301905 as tb3_J301905"
        w_Sql &= ",tb3.J301906 as tb3_J301906"
        w_Sql &= ",tb3.J301907 as tb3_J301907"
        w_Sql &= ",tb3.J301908 as tb3_J301908"
        w_Sql &= ",tb3.J301909 as tb3_J301909"
        w_Sql &= ",tb3.J301910 as tb3_J301910"
        w_Sql &= ",tb3.J301911 as tb3_J301911"
        w_Sql &= ",tb3.J301912 as tb3_J301912"
        w_Sql &= ",tb3.J301913 as tb3_J301913"
        w_Sql &= ",tb3.J301914 as tb3_J301914"
        w_Sql &= ",tb3.J301915 as tb3_J301915"
        ' tb4 has the same nine-group layout as tb3, also without a 16 group, and gives 135
        ' columns.
        w_Sql &= ",tb4.J401101 as tb4_J401101"
        w_Sql &= ",tb4.J401102 as tb4_J401102"
        w_Sql &= ",tb4.J401103 as tb4_J401103"
        w_Sql &= ",tb4.J401104 as tb4_J401104"
        w_Sql &= ",tb4.J401105 as tb4_J401105"
        w_Sql &= ",tb4.J401106 as tb4_J401106"
        w_Sql &= ",tb4.J401107 as tb4_J401107"
        w_Sql &= ",tb4.J401108 as tb4_J401108"
        w_Sql &= ",tb4.J401109 as tb4_J401109"
        w_Sql &= ",tb4.J401110 as tb4_J401110"
        w_Sql &= ",tb4.J401111 as tb4_J401111"
        w_Sql &= ",tb4.J401112 as tb4_J401112"
        w_Sql &= ",tb4.J401113 as tb4_J401113"
        w_Sql &= ",tb4.J401114 as tb4_J401114"
        w_Sql &= ",tb4.J401115 as tb4_J401115"
        w_Sql &= ",tb4.J401201 as tb4_J401201"
        w_Sql &= ",tb4.J401202 as tb4_J401202"
        w_Sql &= ",tb4.J401203 as tb4_J401203"
        w_Sql &= ",tb4.J401204 as tb4_J401204"
        w_Sql &= ",tb4.J401205 as tb4_J401205"
        w_Sql &= ",tb4.J401206 as tb4_J401206"
        w_Sql &= ",tb4.J401207 as tb4_J401207"
        w_Sql &= ",tb4.J401208 as tb4_J401208"
        w_Sql &= ",tb4.J401209 as tb4_J401209"
        w_Sql &= ",tb4.J401210 as tb4_J401210"
        w_Sql &= ",tb4.J401211 as tb4_J401211"
        w_Sql &= ",tb4.J401212 as tb4_J401212"
        w_Sql &= ",tb4.J401213 as tb4_J401213"
        w_Sql &= ",tb4.J401214 as tb4_J401214"
        w_Sql &= ",tb4.J401215 as tb4_J401215"
        w_Sql &= ",tb4.J401301 as tb4_J401301"
        w_Sql &= ",tb4.J401302 as tb4_J401302"
        w_Sql &= ",tb4.J401303 as tb4_J401303"
        w_Sql &= ",tb4.J401304 as tb4_J401304"
        w_Sql &= ",tb4.J401305 as tb4_J401305"
        w_Sql &= ",tb4.J401306 as tb4_J401306"
        w_Sql &= ",tb4.J401307 as tb4_J401307"
        w_Sql &= ",tb4.J401308 as tb4_J401308"
        w_Sql &= ",tb4.J401309 as tb4_J401309"
        w_Sql &= ",tb4.J401310 as tb4_J401310"
        w_Sql &= ",tb4.J401311 as tb4_J401311"
        w_Sql &= ",tb4.J401312 as tb4_J401312"
        w_Sql &= ",tb4.J401313 as tb4_J401313"
        w_Sql &= ",tb4.J401314 as tb4_J401314"
        w_Sql &= ",tb4.J401315 as tb4_J401315"
        w_Sql &= ",tb4.J401401 as tb4_J401401"
        w_Sql &= ",tb4.J401402 as tb4_J401402"
        w_Sql &= ",tb4.J401403 as tb4_J401403"
        w_Sql &= ",tb4.J401404 as tb4_J401404"
        w_Sql &= ",tb4.J401405 as tb4_J401405"
        w_Sql &= ",tb4.J401406 as tb4_J401406"
        w_Sql &= ",tb4.J401407 as tb4_J401407"
        w_Sql &= ",tb4.J401408 as tb4_J401408"
        w_Sql &= ",tb4.J401409 as tb4_J401409"
        w_Sql &= ",tb4.J401410 as tb4_J401410"
        w_Sql &= ",tb4.J401411 as tb4_J401411"
        w_Sql &= ",tb4.J401412 as tb4_J401412"
        w_Sql &= ",tb4.J401413 as tb4_J401413"
        w_Sql &= ",tb4.J401414 as tb4_J401414"
        w_Sql &= ",tb4.J401415 as tb4_J401415"
        w_Sql &= ",tb4.J401501 as tb4_J401501"
        w_Sql &= ",tb4.J401502 as tb4_J401502"
        w_Sql &= ",tb4.J401503 as tb4_J401503"
        w_Sql &= ",tb4.J401504 as tb4_J401504"
        w_Sql &= ",tb4.J401505 as tb4_J401505"
        w_Sql &= ",tb4.J401506 as tb4_J401506"
        w_Sql &= ",tb4.J401507 as tb4_J401507"
        w_Sql &= ",tb4.J401508 as tb4_J401508"
        w_Sql &= ",tb4.J401509 as tb4_J401509"
        w_Sql &= ",tb4.J401510 as tb4_J401510"
        w_Sql &= ",tb4.J401511 as tb4_J401511"
        w_Sql &= ",tb4.J401512 as tb4_J401512"
        w_Sql &= ",tb4.J401513 as tb4_J401513"
        w_Sql &= ",tb4.J401514 as tb4_J401514"
        w_Sql &= ",tb4.J401515 as tb4_J401515"
        w_Sql &= ",tb4.J401701 as tb4_J401701"
        w_Sql &= ",tb4.J401702 as tb4_J401702"
        w_Sql &= ",tb4.J401703 as tb4_J401703"
        w_Sql &= ",tb4.J401704 as tb4_J401704"
        w_Sql &= ",tb4.J401705 as tb4_J401705"
        w_Sql &= ",tb4.J401706 as tb4_J401706"
        w_Sql &= ",tb4.J401707 as tb4_J401707"
        w_Sql &= ",tb4.J401708 as tb4_J401708"
        w_Sql &= ",tb4.J401709 as tb4_J401709"
        w_Sql &= ",tb4.J401710 as tb4_J401710"
        w_Sql &= ",tb4.J401711 as tb4_J401711"
        w_Sql &= ",tb4.J401712 as tb4_J401712"
        w_Sql &= ",tb4.J401713 as tb4_J401713"
        w_Sql &= ",tb4.J401714 as tb4_J401714"
        w_Sql &= ",tb4.J401715 as tb4_J401715"
        w_Sql &= ",tb4.J401801 as tb4_J401801"
        w_Sql &= ",tb4.J401802 as tb4_J401802"
        w_Sql &= ",tb4.J401803 as tb4_J401803"
        w_Sql &= ",tb4.J401804 as tb4_J401804"
        w_Sql &= ",tb4.J401805 as tb4_J401805"
        w_Sql &= ",tb4.J401806 as tb4_J401806"
        w_Sql &= ",tb4.J401807 as tb4_J401807"
        w_Sql &= ",tb4.J401808 as tb4_J401808"
        w_Sql &= ",tb4.J401809 as tb4_J401809"
        w_Sql &= ",tb4.J401810 as tb4_J401810"
        w_Sql &= ",tb4.J401811 as tb4_J401811"
        w_Sql &= ",tb4.J401812 as tb4_J401812"
        w_Sql &= ",tb4.J401813 as tb4_J401813"
        w_Sql &= ",tb4.J401814 as tb4_J401814"
        w_Sql &= ",tb4.J401815 as tb4_J401815"
        w_Sql &= ",tb4.J401001 as tb4_J401001"
        w_Sql &= ",tb4.J401002 as tb4_J401002"
        w_Sql &= ",tb4.J401003 as tb4_J401003"
        w_Sql &= ",tb4.J401004 as tb4_J401004"
        w_Sql &= ",tb4.J401005 as tb4_J401005"
        w_Sql &= ",tb4.J401006 as tb4_J401006"
        w_Sql &= ",tb4.J401007 as tb4_J401007"
        w_Sql &= ",tb4.J401008 as tb4_J401008"
        w_Sql &= ",tb4.J401009 as tb4_J401009"
        w_Sql &= ",tb4.J401010 as tb4_J401010"
        w_Sql &= ",tb4.J401011 as tb4_J401011"
        w_Sql &= ",tb4.J401012 as tb4_J401012"
        w_Sql &= ",tb4.J401013 as tb4_J401013"
        w_Sql &= ",tb4.J401014 as tb4_J401014"
        w_Sql &= ",tb4.J401015 as tb4_J401015"
        w_Sql &= ",tb4.J401901 as tb4_J401901"
        w_Sql &= ",tb4.J401902 as tb4_J401902"
        w_Sql &= ",tb4.J401903 as tb4_J401903"
        w_Sql &= ",tb4.J401904 as tb4_J401904"
        w_Sql &= ",tb4.J401905 as tb4_J401905"
        w_Sql &= ",tb4.J401906 as tb4_J401906"
        w_Sql &= ",tb4.J401907 as tb4_J401907"
        w_Sql &= ",tb4.J401908 as tb4_J401908"
        w_Sql &= ",tb4.J401909 as tb4_J401909"
        w_Sql &= ",tb4.J401910 as tb4_J401910"
        w_Sql &= ",tb4.J401911 as tb4_J401911"
        w_Sql &= ",tb4.J401912 as tb4_J401912"
        w_Sql &= ",tb4.J401913 as tb4_J401913"
        w_Sql &= ",tb4.J401914 as tb4_J401914"
        w_Sql &= ",tb4.J401915 as tb4_J401915"
        ' Each correlated subquery below fetches one column of JISY08F12C for the current tb1 key.
        ' With no matching row the column is NULL; a scalar subquery may return at most one row,
        ' so a key matching more than one row makes the statement fail. The set is J1, J2, J3 and
        ' J4, each with suffixes 501 to 506, 508 and 509, then J0151: thirty-three columns, each
        ' aliased by its own name.
        w_Sql &= ",(select J1501 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J1501"
        w_Sql &= ",(select J1502 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J1502"
        w_Sql &= ",(select J1503 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J1503"
        w_Sql &= ",(select J1504 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J1504"
        w_Sql &= ",(select J1505 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J1505"
        w_Sql &= ",(select J1506 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J1506"
        ' The sequence skips 507 here, and likewise in each of the J2, J3 and J4 runs below.
        w_Sql &= ",(select J1508 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J1508"
        w_Sql &= ",(select J1509 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J1509"
        w_Sql &= ",(select J2501 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J2501"
        w_Sql &= ",(select J2502 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J2502"
        w_Sql &= ",(select J2503 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J2503"
        w_Sql &= ",(select J2504 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J2504"
        w_Sql &= ",(select J2505 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J2505"
        w_Sql &= ",(select J2506 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J2506"
        w_Sql &= ",(select J2508 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J2508"
        w_Sql &= ",(select J2509 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J2509"
        w_Sql &= ",(select J3501 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J3501"
        w_Sql &= ",(select J3502 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J3502"
        w_Sql &= ",(select J3503 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J3503"
        w_Sql &= ",(select J3504 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J3504"
        w_Sql &= ",(select J3505 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J3505"
        w_Sql &= ",(select J3508 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J3508"
        w_Sql &= ",(select J3509 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J3509"
        w_Sql &= ",(select J4501 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J4501"
        w_Sql &= ",(select J4502 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J4502"
        w_Sql &= ",(select J4503 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J4503"
        w_Sql &= ",(select J4504 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J4504"
        w_Sql &= ",(select J4505 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J4505"
        w_Sql &= ",(select J4508 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J4508"
        w_Sql &= ",(select J4509 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J4509"
        ' J0151 is the only lookup outside the J1 to J4 pattern.
        w_Sql &= ",(select J0151 from JISY08F12C where "
        w_Sql &= " NENDO=tb1.NENDO "
        w_Sql &= " and  TCD=tb1.TCD "
        w_Sql &= " and  HCD=tb1.HCD) as J0151"
        ' Name columns from the left-joined masters. They come back NULL when no master row
        ' matches the tb1 key.
        w_Sql &= ", hm1.TNM as hm1_TNM"
        w_Sql &= ", hm1.HNM as hm1_HNM"
        w_Sql &= ", tm1.TNM as tm1_TNM"
        ' Three-digit code text: oldhcd when it is greater than zero, otherwise hcd. Example:
        ' oldhcd 45 gives '045'; oldhcd 0 or NULL fails the test, so hcd 7 gives '007'. FM
        ' suppresses the leading blank that to_char reserves for the sign.
        w_Sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' Status columns from jm1, the 状況F rows with DIV 'J'. They are NULL when no such row
        ' exists for the key.
        w_Sql &= ", jm1.印刷F as jm1_印刷F"
        w_Sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is sent as HH24:MI:SS text, for example 14:05:09, rather than as a time
        ' value.
        w_Sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' Era name and start date for three dates: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for
        ' w_Gmax. Their join conditions follow the FROM clause.
        w_Sql &= ", gm1.GENGO as gm1_GENGO"
        w_Sql &= ", gm1.SDATE as gm1_SDATE"
        w_Sql &= ", gm2.GENGO as gm2_GENGO"
        w_Sql &= ", gm2.SDATE as gm2_SDATE"
        w_Sql &= ", gm3.GENGO as gm3_GENGO"
        w_Sql &= ", gm3.SDATE as gm3_SDATE"

        ' w_Gmax steps back from gﾈﾝｹﾞﾂ: three months when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 1 to 299, 0 or 999,
        ' otherwise two. And binds tighter than Or, so the test reads (1 to 299) or 0 or 999.
        ' Example with gﾈﾝｹﾞﾂ 2021-05-01: code 150 gives 2021-02-01, code 300 gives 2021-03-01.
        ' IIf evaluates both DateAdd calls and returns Object, which is converted back to Date on
        ' assignment.
        Dim w_Gmax As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' Adds w_Gmax as a constant text column named stuki. Joining a Date with & uses the
        ' current culture's short date form and drops a midnight time, so the exact text depends
        ' on the server culture, for example 2021/02/01 under ja-JP.
        w_Sql &= ",'" & CDate(w_Gmax) & "' as stuki"

        '------------------------------------------------------------------------
        w_Sql &= " from JISYFINP1 as tb1"
        ' Inner joins on NENDO, TCD and HCD. A tb1 row appears only when tb2, tb3 and tb4 all have
        ' a row with the same key, and several rows on one key in any of them multiply the output
        ' rows.
        w_Sql &= " inner join JISYFINP2 as tb2 on tb1.NENDO = " & " tb2.NENDO and tb1.TCD = " & " tb2.TCD and tb1.HCD = " & " tb2.HCD"
        w_Sql &= " inner join JISYFINP3 as tb3 on tb1.NENDO = " & " tb3.NENDO and tb1.TCD = " & " tb3.TCD and tb1.HCD = " & " tb3.HCD"
        w_Sql &= " inner join JISYFINP4 as tb4 on tb1.NENDO = " & " tb4.NENDO and tb1.TCD = " & " tb4.TCD and tb1.HCD = " & " tb4.HCD"

        ' Left joins keep every tb1 row even without master data. hm1 matches on TCD and HCD, and
        ' tm1 on TCD alone.
        w_Sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        w_Sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column makes jm1 the distinct status rows. The DIV='J' test
        ' sits in the ON clause, so rows with other DIV values are excluded without dropping tb1
        ' rows. A key with two different print or check stamps still joins twice and yields two
        ' output rows.
        w_Sql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 "
        w_Sql &= "on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each era join picks the GENGO row whose SDATE to EDATE range contains the given date,
        ' written as a yyyyMMdd literal; for example gﾈﾝﾄﾞ 2020-04-01 becomes '20200401'. With no
        ' covering row the era columns stay NULL, and overlapping ranges would duplicate rows.
        w_Sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        w_Sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        w_Sql &= " left join GENGO as gm3 on gm3.SDATE <= '" & w_Gmax.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & w_Gmax.ToString("yyyyMMdd") & "'"

        '条件指定
        w_Sql &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"

        ' Limits the report to the one gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ value, inserted as an unquoted integer, so
        ' it covers every HCD for that year and TCD. The NENDO literal just above is the Date
        ' converted with &, so it follows the culture's short date form, not the yyyyMMdd form
        ' used in the era joins.
        w_Sql &= " " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        ' Sorts by tb1.hcd, so the report lists records in code order. The displayed hm1_hcd can
        ' differ from this sort key when oldhcd is set.
        w_Sql &= " order by tb1.hcd"
        '------------------------------------------------------------------------
        w_Sql &= ";"

        ' Returns the finished text, ending in a semicolon. Page_Load passes it unchanged to
        ' ExecuteSql3.
        Return w_Sql
    End Function

    '************************************************************************************************
    '機能：JavaScriptのメッセージボックス表示(メッセージ１、２の２行表示、OKボタンのみ)
    '       Session変数にメッセージを設定してJavaScript関数呼び出し
    '       同時にCodeBehaindの後処理も可能となる
    '引数：  pMsg1 : メッセージ１
    '       pMsg2 : メッセージ２
    '戻値：無し
    '************************************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Builds a script block that shows a two-line alert and writes it into the current
        ' response at the point of the call.
        Dim msg As String

        msg = "<script language=javascript>"
        msg = msg + "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg + "</script>"

        ' Response.Write adds the script to the output buffer without ending the response, so the
        ' caller carries on after this returns.
        Response.Write(msg)
    End Sub
End Class
