' Builds one SQL query from the session's parameters, runs it over ODBC, and sends the result to
' the browser as a PDF rendered from a local report definition. Page_Load copies the session
' parameter struct into page fields and then calls Sql_Select_Set. The order matters because the
' query builder reads those fields and nothing else. The first table of the result becomes data
' source DataSet1 of J070411F印.rdlc, and the rendered bytes replace the page's own output. A
' missing session sends the user to the login page, and other failures appear as a browser alert
' through JMsgBox.
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc  'odbcを使用

''' <summary>
''' On success this page emits no HTML of its own: the response body is only the PDF bytes written
''' in Page_Load, which then ends the response.
''' </summary>
Public Class J070411F印
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' ReportViewer controls in Web Forms need a ScriptManager on the page, so this control stays
    ''' even though the code never touches it.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

    Private guserid As String
    ''' <summary>
    ''' These fields are refilled from the session struct on every load, because a Page instance
    ''' lives for one request only. Sql_Select_Set reads gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ
    ''' and gskbn1 directly, so it must run only after they are set.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer   '分類
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String    '分類
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String  '20211023null エラー対応

    ''' <summary>
    ''' Supplies GetWareki, which Sql_Select_Set calls to turn dates into the text embedded as the
    ''' Wareki columns.
    ''' </summary>
    Private cm As New ClsCommon
    ''' <summary>
    ''' Holds the struct taken from Session("Param"); every g-field below is copied out of it at the
    ''' start of Page_Load.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct = Nothing  '共通引数

    ''' <summary>
    ''' Runs the whole request in one pass. It checks the session, copies the parameters, builds the
    ''' SQL, queries, binds the report, renders the PDF and writes it out. Nothing is kept between
    ''' postbacks.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッション情報とパラメータ情報の整合性チェック
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response by aborting the thread, so none
            ' of the code below runs when the session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The session value is cast to the struct type, so whatever stored it under "Param"
            ' must have stored a ClsCommon.Param_Struct, or the cast throws before the Try block.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '引数をセット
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

        'チェックキーをセット（行ロック用）
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '帳票パス
        Dim rptPath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' The adapter is created outside the Try so that the Finally block can always reach it to
        ' call Disconnect.
        Dim ODAdapter As New OdbcDbIf
        ' This named DataSet is replaced by the one ExecuteSql3 returns, so its name has no effect
        ' on the report binding. That binding uses rptDs.Name instead.
        Dim pODds As New DataSet("DataSet1")
        Dim rptDs As New ReportDataSource
        Dim stSql As String

        'データセット作成
        stSql = Sql_Select_Set()

        Try

            ' The connection is opened inside the Try, so a failed connect is reported through
            ' JMsgBox like any query error.
            ODAdapter.Connect("kokuho", "kokuho", "<password>", -1)
            ' Only Tables(0) of the returned set is used. The single SELECT is expected to produce
            ' one row per tb1.HCD that matches the year and prefecture.
            pODds = ODAdapter.ExecuteSql3(stSql, -1)

            ' Reset clears any earlier report path and data sources from the viewer, so the one
            ' DataSource added below is the only one the report sees.
            ReportViewer1.Reset()                                       'ReportViewerのリセット
            ' rptPath already ends in "/", so plain concatenation gives a full file path. The rdlc
            ' file must sit in the application root folder.
            ReportViewer1.LocalReport.ReportPath = rptPath & "J070411F印.rdlc"    'rdlcファイルパスの指定
            ' This name must match the dataset name defined inside the rdlc, or rendering fails
            ' with a missing data source error.
            rptDs.Name = "DataSet1"                                     'データセット名
            ' The report reads columns by the aliases set in Sql_Select_Set, such as tb1_J101101,
            ' HNAME, Wareki1 or 様式名. Renaming an alias there breaks the matching field in the
            ' rdlc.
            rptDs.Value = pODds.Tables(0)                               'テーブル名
            ReportViewer1.LocalReport.DataSources.Add(rptDs)            'ReportViewerにデータソースを追加

            'レポートの作成
            Dim output = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The content type is set only after Render has succeeded. If Render throws, the
            ' response stays HTML and the JMsgBox alert script can run in the browser.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(output)
            ' Response.End stops the page by raising ThreadAbortException. The empty handler that
            ' follows catches it before the general Exception handler, so a normal finish is never
            ' shown as an error alert. The runtime re-raises the abort after that handler
            ' finishes.
            Response.End()                                              'end追加

            pODds.Dispose()
            rptDs = Nothing

        Catch ex As Threading.ThreadAbortException

        Catch ex As Exception

            ' Shows the method name and the exception text as a browser alert. Because nothing has
            ' been written yet, the script goes out ahead of the page's normal markup.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path: normal end (through the thread abort), error or success. The
            ' ODBC connection is therefore always released.
            ODAdapter.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT statement as text. It takes about 360 aliased columns from four tables
    ''' joined on NENDO, TCD and HCD. It adds per-column lookups from JISY08KF742 filtered by the
    ''' escaped gskbn1, and constant era-text and title columns computed in VB. It left-joins
    ''' master, status and GENGO tables. It filters on gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and orders by
    ''' tb1.hcd.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim sSql As String = ""
        ' Doubles every single quote so the value can sit inside a quoted SQL literal. For
        ' example, 74'1 becomes 74''1, which the database reads back as 74'1. The Select Case
        ' below compares the raw gskbn1, not this escaped copy.
        Dim sKbn As String = Replace(gskbn1, "'", "''")

        sSql = "select "
        ' Each column is aliased with its table prefix, such as tb1_TCD. This keeps the names
        ' distinct in the DataTable and gives the report stable field names even where the joined
        ' tables share column names like NENDO.
        sSql = sSql & " tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.J101101 as tb1_J101101"
        sSql = sSql & ",tb1.J101102 as tb1_J101102"
        sSql = sSql & ",tb1.J101103 as tb1_J101103"
        sSql = sSql & ",tb1.J101104 as tb1_J101104"
        sSql = sSql & ",tb1.J101105 as tb1_J101105"
        sSql = sSql & ",tb1.J101106 as tb1_J101106"
        sSql = sSql & ",tb1.J101107 as tb1_J101107"
        sSql = sSql & ",tb1.J101108 as tb1_J101108"
        sSql = sSql & ",tb1.J101109 as tb1_J101109"
        sSql = sSql & ",tb1.J101201 as tb1_J101201"
        sSql = sSql & ",tb1.J101202 as tb1_J101202"
        sSql = sSql & ",tb1.J101203 as tb1_J101203"
        sSql = sSql & ",tb1.J101204 as tb1_J101204"
        sSql = sSql & ",tb1.J101205 as tb1_J101205"
        sSql = sSql & ",tb1.J101206 as tb1_J101206"
        sSql = sSql & ",tb1.J101207 as tb1_J101207"
        sSql = sSql & ",tb1.J101208 as tb1_J101208"
        sSql = sSql & ",tb1.J101209 as tb1_J101209"
        sSql = sSql & ",tb1.J101301 as tb1_J101301"
        sSql = sSql & ",tb1.J101302 as tb1_J101302"
        sSql = sSql & ",tb1.J101303 as tb1_J101303"
        sSql = sSql & ",tb1.J101304 as tb1_J101304"
        sSql = sSql & ",tb1.J101305 as tb1_J101305"
        sSql = sSql & ",tb1.J101306 as tb1_J101306"
        sSql = sSql & ",tb1.J101307 as tb1_J101307"
        sSql = sSql & ",tb1.J101308 as tb1_J101308"
        sSql = sSql & ",tb1.J101309 as tb1_J101309"
        sSql = sSql & ",tb1.J101401 as tb1_J101401"
        sSql = sSql & ",tb1.J101402 as tb1_J101402"
        sSql = sSql & ",tb1.J101403 as tb1_J101403"
        sSql = sSql & ",tb1.J101404 as tb1_J101404"
        sSql = sSql & ",tb1.J101405 as tb1_J101405"
        sSql = sSql & ",tb1.J101406 as tb1_J101406"
        sSql = sSql & ",tb1.J101407 as tb1_J101407"
        sSql = sSql & ",tb1.J101408 as tb1_J101408"
        sSql = sSql & ",tb1.J101409 as tb1_J101409"
        sSql = sSql & ",tb1.J101501 as tb1_J101501"
        sSql = sSql & ",tb1.J101502 as tb1_J101502"
        sSql = sSql & ",tb1.J101503 as tb1_J101503"
        sSql = sSql & ",tb1.J101504 as tb1_J101504"
        sSql = sSql & ",tb1.J101505 as tb1_J101505"
        sSql = sSql & ",tb1.J101506 as tb1_J101506"
        sSql = sSql & ",tb1.J101507 as tb1_J101507"
        sSql = sSql & ",tb1.J101508 as tb1_J101508"
        sSql = sSql & ",tb1.J101509 as tb1_J101509"
        sSql = sSql & ",tb1.J101601 as tb1_J101601"
        sSql = sSql & ",tb1.J101602 as tb1_J101602"
        sSql = sSql & ",tb1.J101603 as tb1_J101603"
        sSql = sSql & ",tb1.J101604 as tb1_J101604"
        sSql = sSql & ",tb1.J101605 as tb1_J101605"
        sSql = sSql & ",tb1.J101606 as tb1_J101606"
        sSql = sSql & ",tb1.J101607 as tb1_J101607"
        sSql = sSql & ",tb1.J101608 as tb1_J101608"
        sSql = sSql & ",tb1.J101609 as tb1_J101609"
        sSql = sSql & ",tb1.J101701 as tb1_J101701"
        sSql = sSql & ",tb1.J101702 as tb1_J101702"
        sSql = sSql & ",tb1.J101703 as tb1_J101703"
        sSql = sSql & ",tb1.J101704 as tb1_J101704"
        sSql = sSql & ",tb1.J101705 as tb1_J101705"
        sSql = sSql & ",tb1.J101706 as tb1_J101706"
        sSql = sSql & ",tb1.J101707 as tb1_J101707"
        sSql = sSql & ",tb1.J101708 as tb1_J101708"
        sSql = sSql & ",tb1.J101709 as tb1_J101709"
        sSql = sSql & ",tb1.J101801 as tb1_J101801"
        sSql = sSql & ",tb1.J101802 as tb1_J101802"
        sSql = sSql & ",tb1.J101803 as tb1_J101803"
        sSql = sSql & ",tb1.J101804 as tb1_J101804"
        sSql = sSql & ",tb1.J101805 as tb1_J101805"
        sSql = sSql & ",tb1.J101806 as tb1_J101806"
        sSql = sSql & ",tb1.J101807 as tb1_J101807"
        sSql = sSql & ",tb1.J101808 as tb1_J101808"
        sSql = sSql & ",tb1.J101809 as tb1_J101809"
        sSql = sSql & ",tb1.J101001 as tb1_J101001"
        sSql = sSql & ",tb1.J101002 as tb1_J101002"
        sSql = sSql & ",tb1.J101003 as tb1_J101003"
        sSql = sSql & ",tb1.J101004 as tb1_J101004"
        sSql = sSql & ",tb1.J101005 as tb1_J101005"
        sSql = sSql & ",tb1.J101006 as tb1_J101006"
        sSql = sSql & ",tb1.J101007 as tb1_J101007"
        sSql = sSql & ",tb1.J101008 as tb1_J101008"
        sSql = sSql & ",tb1.J101009 as tb1_J101009"
        sSql = sSql & ",tb1.J101901 as tb1_J101901"
        sSql = sSql & ",tb1.J101902 as tb1_J101902"
        sSql = sSql & ",tb1.J101903 as tb1_J101903"
        sSql = sSql & ",tb1.J101904 as tb1_J101904"
        sSql = sSql & ",tb1.J101905 as tb1_J101905"
        sSql = sSql & ",tb1.J101906 as tb1_J101906"
        sSql = sSql & ",tb1.J101907 as tb1_J101907"
        sSql = sSql & ",tb1.J101908 as tb1_J101908"
        sSql = sSql & ",tb1.J101909 as tb1_J101909"
        ' The tb2 block repeats the tb1 layout with J2 in place of J1: ten groups of nine columns,
        ' ending 1 to 9, 0 and 9 in the fourth digit.
        sSql = sSql & ",tb2.J201101 as tb2_J201101"
        sSql = sSql & ",tb2.J201102 as tb2_J201102"
        sSql = sSql & ",tb2.J201103 as tb2_J201103"
        sSql = sSql & ",tb2.J201104 as tb2_J201104"
        sSql = sSql & ",tb2.J201105 as tb2_J201105"
        sSql = sSql & ",tb2.J201106 as tb2_J201106"
        sSql = sSql & ",tb2.J201107 as tb2_J201107"
        sSql = sSql & ",tb2.J201108 as tb2_J201108"
        sSql = sSql & ",tb2.J201109 as tb2_J201109"
        sSql = sSql & ",tb2.J201201 as tb2_J201201"
        sSql = sSql & ",tb2.J201202 as tb2_J201202"
        sSql = sSql & ",tb2.J201203 as tb2_J201203"
        sSql = sSql & ",tb2.J201204 as tb2_J201204"
        sSql = sSql & ",tb2.J201205 as tb2_J201205"
        sSql = sSql & ",tb2.J201206 as tb2_J201206"
        sSql = sSql & ",tb2.J201207 as tb2_J201207"
        sSql = sSql & ",tb2.J201208 as tb2_J201208"
        sSql = sSql & ",tb2.J201209 as tb2_J201209"
        sSql = sSql & ",tb2.J201301 as tb2_J201301"
        sSql = sSql & ",tb2.J201302 as tb2_J201302"
        sSql = sSql & ",tb2.J201303 as tb2_J201303"
        sSql = sSql & ",tb2.J201304 as tb2_J201304"
        sSql = sSql & ",tb2.J201305 as tb2_J201305"
        sSql = sSql & ",tb2.J201306 as tb2_J201306"
        sSql = sSql & ",tb2.J201307 as tb2_J201307"
        sSql = sSql & ",tb2.J201308 as tb2_J201308"
        sSql = sSql & ",tb2.J201309 as tb2_J201309"
        sSql = sSql & ",tb2.J201401 as tb2_J201401"
        sSql = sSql & ",tb2.J201402 as tb2_J201402"
        sSql = sSql & ",tb2.J201403 as tb2_J201403"
        sSql = sSql & ",tb2.J201404 as tb2_J201404"
        sSql = sSql & ",tb2.J201405 as tb2_J201405"
        sSql = sSql & ",tb2.J201406 as tb2_J201406"
        sSql = sSql & ",tb2.J201407 as tb2_J201407"
        sSql = sSql & ",tb2.J201408 as tb2_J201408"
        sSql = sSql & ",tb2.J201409 as tb2_J201409"
        sSql = sSql & ",tb2.J201501 as tb2_J201501"
        sSql = sSql & ",tb2.J201502 as tb2_J201502"
        sSql = sSql & ",tb2.J201503 as tb2_J201503"
        sSql = sSql & ",tb2.J201504 as tb2_J201504"
        sSql = sSql & ",tb2.J201505 as tb2_J201505"
        sSql = sSql & ",tb2.J201506 as tb2_J201506"
        sSql = sSql & ",tb2.J201507 as tb2_J201507"
        sSql = sSql & ",tb2.J201508 as tb2_J201508"
        sSql = sSql & ",tb2.J201509 as tb2_J201509"
        sSql = sSql & ",tb2.J201601 as tb2_J201601"
        sSql = sSql & ",tb2.J201602 as tb2_J201602"
        sSql = sSql & ",tb2.J201603 as tb2_J201603"
        sSql = sSql & ",tb2.J201604 as tb2_J201604"
        sSql = sSql & ",tb2.J201605 as tb2_J201605"
        sSql = sSql & ",tb2.J201606 as tb2_J201606"
        sSql = sSql & ",tb2.J201607 as tb2_J201607"
        sSql = sSql & ",tb2.J201608 as tb2_J201608"
        sSql = sSql & ",tb2.J201609 as tb2_J201609"
        sSql = sSql & ",tb2.J201701 as tb2_J201701"
        sSql = sSql & ",tb2.J201702 as tb2_J201702"
        sSql = sSql & ",tb2.J201703 as tb2_J201703"
        sSql = sSql & ",tb2.J201704 as tb2_J201704"
        sSql = sSql & ",tb2.J201705 as tb2_J201705"
        sSql = sSql & ",tb2.J201706 as tb2_J201706"
        sSql = sSql & ",tb2.J201707 as tb2_J201707"
        sSql = sSql & ",tb2.J201708 as tb2_J201708"
        sSql = sSql & ",tb2.J201709 as tb2_J201709"
        sSql = sSql & ",tb2.J201801 as tb2_J201801"
        sSql = sSql & ",tb2.J201802 as tb2_J201802"
        sSql = sSql & ",tb2.J201803 as tb2_J201803"
        sSql = sSql & ",tb2.J201804 as tb2_J201804"
        sSql = sSql & ",tb2.J201805 as tb2_J201805"
        sSql = sSql & ",tb2.J201806 as tb2_J201806"
        sSql = sSql & ",tb2.J201807 as tb2_J201807"
        sSql = sSql & ",tb2.J201808 as tb2_J201808"
        sSql = sSql & ",tb2.J201809 as tb2_J201809"
        sSql = sSql & ",tb2.J201001 as tb2_J201001"
        sSql = sSql & ",tb2.J201002 as tb2_J201002"
        sSql = sSql & ",tb2.J201003 as tb2_J201003"
        sSql = sSql & ",tb2.J201004 as tb2_J201004"
        sSql = sSql & ",tb2.J201005 as tb2_J201005"
        sSql = sSql & ",tb2.J201006 as tb2_J201006"
        sSql = sSql & ",tb2.J201007 as tb2_J201007"
        sSql = sSql & ",tb2.J201008 as tb2_J201008"
        sSql = sSql & ",tb2.J201009 as tb2_J201009"
        sSql = sSql & ",tb2.J201901 as tb2_J201901"
        sSql = sSql & ",tb2.J201902 as tb2_J201902"
        sSql = sSql & ",tb2.J201903 as tb2_J201903"
        sSql = sSql & ",tb2.J201904 as tb2_J201904"
        sSql = sSql & ",tb2.J201905 as tb2_J201905"
        sSql = sSql & ",tb2.J201906 as tb2_J201906"
        sSql = sSql & ",tb2.J201907 as tb2_J201907"
        sSql = sSql & ",tb2.J201908 as tb2_J201908"
        sSql = sSql & ",tb2.J201909 as tb2_J201909"
        ' Unlike tb1 and tb2, the tb3 list has no J3016xx group: it runs from the 5xx group
        ' straight to the 7xx group. A report field for that group would find no column.
        sSql = sSql & ",tb3.J301101 as tb3_J301101"
        sSql = sSql & ",tb3.J301102 as tb3_J301102"
        sSql = sSql & ",tb3.J301103 as tb3_J301103"
        sSql = sSql & ",tb3.J301104 as tb3_J301104"
        sSql = sSql & ",tb3.J301105 as tb3_J301105"
        sSql = sSql & ",tb3.J301106 as tb3_J301106"
        sSql = sSql & ",tb3.J301107 as tb3_J301107"
        sSql = sSql & ",tb3.J301108 as tb3_J301108"
        sSql = sSql & ",tb3.J301109 as tb3_J301109"
        sSql = sSql & ",tb3.J301201 as tb3_J301201"
        sSql = sSql & ",tb3.J301202 as tb3_J301202"
        sSql = sSql & ",tb3.J301203 as tb3_J301203"
        sSql = sSql & ",tb3.J301204 as tb3_J301204"
        sSql = sSql & ",tb3.J301205 as tb3_J301205"
        sSql = sSql & ",tb3.J301206 as tb3_J301206"
        sSql = sSql & ",tb3.J301207 as tb3_J301207"
        sSql = sSql & ",tb3.J301208 as tb3_J301208"
        sSql = sSql & ",tb3.J301209 as tb3_J301209"
        sSql = sSql & ",tb3.J301301 as tb3_J301301"
        sSql = sSql & ",tb3.J301302 as tb3_J301302"
        sSql = sSql & ",tb3.J301303 as tb3_J301303"
        sSql = sSql & ",tb3.J301304 as tb3_J301304"
        sSql = sSql & ",tb3.J301305 as tb3_J301305"
        sSql = sSql & ",tb3.J301306 as tb3_J301306"
        sSql = sSql & ",tb3.J301307 as tb3_J301307"
        sSql = sSql & ",tb3.J301308 as tb3_J301308"
        sSql = sSql & ",tb3.J301309 as tb3_J301309"
        sSql = sSql & ",tb3.J301401 as tb3_J301401"
        sSql = sSql & ",tb3.J301402 as tb3_J301402"
        sSql = sSql & ",tb3.J301403 as tb3_J301403"
        sSql = sSql & ",tb3.J301404 as tb3_J301404"
        sSql = sSql & ",tb3.J301405 as tb3_J301405"
        sSql = sSql & ",tb3.J301406 as tb3_J301406"
        sSql = sSql & ",tb3.J301407 as tb3_J301407"
        sSql = sSql & ",tb3.J301408 as tb3_J301408"
        sSql = sSql & ",tb3.J301409 as tb3_J301409"
        sSql = sSql & ",tb3.J301501 as tb3_J301501"
        sSql = sSql & ",tb3.J301502 as tb3_J301502"
        sSql = sSql & ",tb3.J301503 as tb3_J301503"
        sSql = sSql & ",tb3.J301504 as tb3_J301504"
        sSql = sSql & ",tb3.J301505 as tb3_J301505"
        sSql = sSql & ",tb3.J301506 as tb3_J301506"
        sSql = sSql & ",tb3.J301507 as tb3_J301507"
        sSql = sSql & ",tb3.J301508 as tb3_J301508"
        sSql = sSql & ",tb3.J301509 as tb3_J301509"
        sSql = sSql & ",tb3.J301701 as tb3_J301701"
        sSql = sSql & ",tb3.J301702 as tb3_J301702"
        sSql = sSql & ",tb3.J301703 as tb3_J301703"
        sSql = sSql & ",tb3.J301704 as tb3_J301704"
        sSql = sSql & ",tb3.J301705 as tb3_J301705"
        sSql = sSql & ",tb3.J301706 as tb3_J301706"
        sSql = sSql & ",tb3.J301707 as tb3_J301707"
        sSql = sSql & ",tb3.J301708 as tb3_J301708"
        sSql = sSql & ",tb3.J301709 as tb3_J301709"
        sSql = sSql & ",tb3.J301801 as tb3_J301801"
        sSql = sSql & ",tb3.J301802 as tb3_J301802"
        sSql = sSql & ",tb3.J301803 as tb3_J301803"
        sSql = sSql & ",tb3.J301804 as tb3_J301804"
        sSql = sSql & ",tb3.J301805 as tb3_J301805"
        sSql = sSql & ",tb3.J301806 as tb3_J301806"
        sSql = sSql & ",tb3.J301807 as tb3_J301807"
        sSql = sSql & ",tb3.J301808 as tb3_J301808"
        sSql = sSql & ",tb3.J301809 as tb3_J301809"
        sSql = sSql & ",tb3.J301001 as tb3_J301001"
        sSql = sSql & ",tb3.J301002 as tb3_J301002"
        sSql = sSql & ",tb3.J301003 as tb3_J301003"
        sSql = sSql & ",tb3.J301004 as tb3_J301004"
        sSql = sSql & ",tb3.J301005 as tb3_J301005"
        sSql = sSql & ",tb3.J301006 as tb3_J301006"
        sSql = sSql & ",tb3.J301007 as tb3_J301007"
        sSql = sSql & ",tb3.J301008 as tb3_J301008"
        sSql = sSql & ",tb3.J301009 as tb3_J301009"
        sSql = sSql & ",tb3.J301901 as tb3_J301901"
        sSql = sSql & ",tb3.J301902 as tb3_J301902"
        sSql = sSql & ",tb3.J301903 as tb3_J301903"
        sSql = sSql & ",tb3.J301904 as tb3_J301904"
        sSql = sSql & ",tb3.J301905 as tb3_J301905"
        sSql = sSql & ",tb3.J301906 as tb3_J301906"
        sSql = sSql & ",tb3.J301907 as tb3_J301907"
        sSql = sSql & ",tb3.J301908 as tb3_J301908"
        sSql = sSql & ",tb3.J301909 as tb3_J301909"
        ' The tb4 list follows the same nine-group pattern as tb3, again without a J4016xx group.
        sSql = sSql & ",tb4.J401101 as tb4_J401101"
        sSql = sSql & ",tb4.J401102 as tb4_J401102"
        sSql = sSql & ",tb4.J401103 as tb4_J401103"
        sSql = sSql & ",tb4.J401104 as tb4_J401104"
        sSql = sSql & ",tb4.J401105 as tb4_J401105"
        sSql = sSql & ",tb4.J401106 as tb4_J401106"
        sSql = sSql & ",tb4.J401107 as tb4_J401107"
        sSql = sSql & ",tb4.J401108 as tb4_J401108"
        sSql = sSql & ",tb4.J401109 as tb4_J401109"
        sSql = sSql & ",tb4.J401201 as tb4_J401201"
        sSql = sSql & ",tb4.J401202 as tb4_J401202"
        sSql = sSql & ",tb4.J401203 as tb4_J401203"
        sSql = sSql & ",tb4.J401204 as tb4_J401204"
        sSql = sSql & ",tb4.J401205 as tb4_J401205"
        sSql = sSql & ",tb4.J401206 as tb4_J401206"
        sSql = sSql & ",tb4.J401207 as tb4_J401207"
        sSql = sSql & ",tb4.J401208 as tb4_J401208"
        sSql = sSql & ",tb4.J401209 as tb4_J401209"
        sSql = sSql & ",tb4.J401301 as tb4_J401301"
        sSql = sSql & ",tb4.J401302 as tb4_J401302"
        sSql = sSql & ",tb4.J401303 as tb4_J401303"
        sSql = sSql & ",tb4.J401304 as tb4_J401304"
        sSql = sSql & ",tb4.J401305 as tb4_J401305"
        sSql = sSql & ",tb4.J401306 as tb4_J401306"
        sSql = sSql & ",tb4.J401307 as tb4_J401307"
        sSql = sSql & ",tb4.J401308 as tb4_J401308"
        sSql = sSql & ",tb4.J401309 as tb4_J401309"
        sSql = sSql & ",tb4.J401401 as tb4_J401401"
        sSql = sSql & ",tb4.J401402 as tb4_J401402"
        sSql = sSql & ",tb4.J401403 as tb4_J401403"
        sSql = sSql & ",tb4.J401404 as tb4_J401404"
        sSql = sSql & ",tb4.J401405 as tb4_J401405"
        sSql = sSql & ",tb4.J401406 as tb4_J401406"
        sSql = sSql & ",tb4.J401407 as tb4_J401407"
        sSql = sSql & ",tb4.J401408 as tb4_J401408"
        sSql = sSql & ",tb4.J401409 as tb4_J401409"
        sSql = sSql & ",tb4.J401501 as tb4_J401501"
        sSql = sSql & ",tb4.J401502 as tb4_J401502"
        sSql = sSql & ",tb4.J401503 as tb4_J401503"
        sSql = sSql & ",tb4.J401504 as tb4_J401504"
        sSql = sSql & ",tb4.J401505 as tb4_J401505"
        sSql = sSql & ",tb4.J401506 as tb4_J401506"
        sSql = sSql & ",tb4.J401507 as tb4_J401507"
        sSql = sSql & ",tb4.J401508 as tb4_J401508"
        sSql = sSql & ",tb4.J401509 as tb4_J401509"
        sSql = sSql & ",tb4.J401701 as tb4_J401701"
        sSql = sSql & ",tb4.J401702 as tb4_J401702"
        sSql = sSql & ",tb4.J401703 as tb4_J401703"
        sSql = sSql & ",tb4.J401704 as tb4_J401704"
        sSql = sSql & ",tb4.J401705 as tb4_J401705"
        sSql = sSql & ",tb4.J401706 as tb4_J401706"
        sSql = sSql & ",tb4.J401707 as tb4_J401707"
        sSql = sSql & ",tb4.J401708 as tb4_J401708"
        sSql = sSql & ",tb4.J401709 as tb4_J401709"
        sSql = sSql & ",tb4.J401801 as tb4_J401801"
        sSql = sSql & ",tb4.J401802 as tb4_J401802"
        sSql = sSql & ",tb4.J401803 as tb4_J401803"
        sSql = sSql & ",tb4.J401804 as tb4_J401804"
        sSql = sSql & ",tb4.J401805 as tb4_J401805"
        sSql = sSql & ",tb4.J401806 as tb4_J401806"
        sSql = sSql & ",tb4.J401807 as tb4_J401807"
        sSql = sSql & ",tb4.J401808 as tb4_J401808"
        sSql = sSql & ",tb4.J401809 as tb4_J401809"
        sSql = sSql & ",tb4.J401001 as tb4_J401001"
        sSql = sSql & ",tb4.J401002 as tb4_J401002"
        sSql = sSql & ",tb4.J401003 as tb4_J401003"
        sSql = sSql & ",tb4.J401004 as tb4_J401004"
        sSql = sSql & ",tb4.J401005 as tb4_J401005"
        sSql = sSql & ",tb4.J401006 as tb4_J401006"
        sSql = sSql & ",tb4.J401007 as tb4_J401007"
        sSql = sSql & ",tb4.J401008 as tb4_J401008"
        sSql = sSql & ",tb4.J401009 as tb4_J401009"
        sSql = sSql & ",tb4.J401901 as tb4_J401901"
        sSql = sSql & ",tb4.J401902 as tb4_J401902"
        sSql = sSql & ",tb4.J401903 as tb4_J401903"
        sSql = sSql & ",tb4.J401904 as tb4_J401904"
        sSql = sSql & ",tb4.J401905 as tb4_J401905"
        sSql = sSql & ",tb4.J401906 as tb4_J401906"
        sSql = sSql & ",tb4.J401907 as tb4_J401907"
        sSql = sSql & ",tb4.J401908 as tb4_J401908"
        sSql = sSql & ",tb4.J401909 as tb4_J401909"

        ' This is a correlated scalar subquery per row. If 保険者マスタ has no row for the TCD and HCD
        ' pair, HNAME is NULL. If it has more than one, the database rejects the statement.
        sSql = sSql & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Each of these columns runs its own scalar subquery against JISY08KF742 with the same
        ' four conditions. KBN is compared as text to sKbn, so a gskbn1 of 7412 fetches only rows
        ' whose KBN is '7412'. A missing row yields NULL for that column alone, and a duplicate
        ' row for the key fails the whole query.
        sSql = sSql & ",(select J1501 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J1501"
        sSql = sSql & ",(select J1502 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J1502"
        sSql = sSql & ",(select J1503 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J1503"
        sSql = sSql & ",(select J1504 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J1504"
        sSql = sSql & ",(select J1505 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J1505"
        sSql = sSql & ",(select J1506 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J1506"
        ' The lookups skip the J1507 column and do the same in the J3, J2 and J4 groups, and the
        ' J35 group also skips J3506. The report can only use the names listed here.
        sSql = sSql & ",(select J1508 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J1508"
        sSql = sSql & ",(select J1509 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J1509"
        sSql = sSql & ",(select J3501 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J3501"
        sSql = sSql & ",(select J3502 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J3502"
        sSql = sSql & ",(select J3503 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J3503"
        sSql = sSql & ",(select J3504 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J3504"
        sSql = sSql & ",(select J3505 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J3505"
        sSql = sSql & ",(select J3508 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J3508"
        sSql = sSql & ",(select J3509 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J3509"
        sSql = sSql & ",(select J2501 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J2501"
        sSql = sSql & ",(select J2502 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J2502"
        sSql = sSql & ",(select J2503 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J2503"
        sSql = sSql & ",(select J2504 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J2504"
        sSql = sSql & ",(select J2505 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J2505"
        sSql = sSql & ",(select J2506 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J2506"
        sSql = sSql & ",(select J2508 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J2508"
        sSql = sSql & ",(select J2509 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J2509"
        sSql = sSql & ",(select J4501 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J4501"
        sSql = sSql & ",(select J4502 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J4502"
        sSql = sSql & ",(select J4503 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J4503"
        sSql = sSql & ",(select J4504 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J4504"
        sSql = sSql & ",(select J4505 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J4505"
        sSql = sSql & ",(select J4508 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J4508"
        sSql = sSql & ",(select J4509 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J4509"

        ' J0151 uses the same keyed lookup as the group above. It stands apart only because of its
        ' name pattern.
        sSql = sSql & ",(select J0151 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & sKbn & "') as J0151"

        ' GetWareki runs here in VB, not in the database. Its result has spaces removed and is
        ' embedded as a string literal, so every row carries the same Wareki value for gﾈﾝﾄﾞ.
        sSql = sSql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 hold gﾈﾝﾄﾞ moved forward 1 to 5 years before conversion. If gﾈﾝﾄﾞ
        ' falls in 2020, Wareki3 holds the converted text for the same day in 2023.
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' Wareki01 to Wareki05 hold gﾈﾝﾄﾞ moved back 1 to 5 years. The leading zero in the alias
        ' marks the negative offset, not a number.
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' hm1 and tm1 come from left joins, so a tb1 row with no master entry still appears, with
        ' these columns NULL.
        sSql = sSql & ", hm1.TNM as hm1_TNM"
        sSql = sSql & ", hm1.HNM as hm1_HNM"
        sSql = sSql & ", tm1.TNM as tm1_TNM"
        ' The code prefers oldhcd when it is greater than zero and falls back to hcd. 'FM000' pads
        ' to three digits with no leading blank, so an oldhcd of 7 gives 007, and an oldhcd of 0
        ' with an hcd of 42 gives 042.
        sSql = sSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql = sSql & ", jm1.印刷F as jm1_印刷F"
        sSql = sSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' ﾁｪｯｸ時間 is formatted in the database as 24-hour text, so the report receives a string
        ' such as 14:05:09 rather than a time value.
        sSql = sSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 hold the GENGO row whose SDATE to EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ
        ' and stuki respectively. The join conditions are set further down.
        sSql = sSql & ", gm1.GENGO as gm1_GENGO"
        sSql = sSql & ", gm1.SDATE as gm1_SDATE"
        sSql = sSql & ", gm2.GENGO as gm2_GENGO"
        sSql = sSql & ", gm2.SDATE as gm2_SDATE"
        sSql = sSql & ", gm3.GENGO as gm3_GENGO"
        sSql = sSql & ", gm3.SDATE as gm3_SDATE"

        '199904 対象年度／日付
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Concatenating a Date uses VB's default conversion, so the text of stuki follows the
        ' server's current culture. This differs from the fixed yyyyMMdd form used for the gm3
        ' join below.
        sSql = sSql & ",'" & stuki & "' as stuki"  '単月対象年月

        '様式名、対象年度、共通項目
        Select Case gskbn1
            Case "7411"
                sSql = sSql & ",'様式第７－４（その１－１）附表' as 様式名"
                sSql = sSql & ",'（国保組合従来分（平成27年度以前分再掲）/未就学児分）' as 対象年度"
            Case "7412"
                sSql = sSql & ",'様式第７－４（その１－２）附表' as 様式名"
                sSql = sSql & ",'（国保組合従来分（平成28年度分再掲）/未就学児分）' as 対象年度"
            Case "7413"
                sSql = sSql & ",'様式第７－４（その１－３）附表' as 様式名"
                sSql = sSql & ",'（国保組合従来分（平成29年度分再掲）/未就学児分）' as 対象年度"
            Case "7414"
                sSql = sSql & ",'様式第７－４（その１－４）附表' as 様式名"
                sSql = sSql & ",'（国保組合従来分（平成30年度分再掲）/未就学児分）' as 対象年度"
            Case "7415"
                sSql = sSql & ",'様式第７－４（その１－５）附表' as 様式名"
                sSql = sSql & ",'（国保組合従来分（令和１年度分再掲）/未就学児分）' as 対象年度"
            Case "7416"
                sSql = sSql & ",'様式第７－４（その１－６）附表' as 様式名"
                sSql = sSql & ",'（国保組合従来分（令和２年度分再掲）/未就学児分）' as 対象年度"
            Case "7417"
                sSql = sSql & ",'様式第７－４（その１－７）附表' as 様式名"
                sSql = sSql & ",'（国保組合従来分（令和３年度分再掲）/未就学児分）' as 対象年度"
            Case "7418"
                sSql = sSql & ",'様式第７－４（その１－８）附表' as 様式名"
                sSql = sSql & ",'（国保組合従来分（令和４年度分再掲）/未就学児分）' as 対象年度"
            Case "7419"
                sSql = sSql & ",'様式第７－４（その１－９）附表' as 様式名"
                sSql = sSql & ",'（国保組合従来分（令和５年度分再掲）/未就学児分）' as 対象年度"
            Case "741A"
                sSql = sSql & ",'様式第７－４（その１－１０）附表' as 様式名"
                sSql = sSql & ",'（国保組合従来分（令和６年度分再掲）/未就学児分）' as 対象年度"
            ' Any other code still emits both columns as empty strings, so the report's fields
            ' always exist even when the title text is unknown.
            Case Else
                sSql = sSql & ",'' as 様式名"
                sSql = sSql & ",'' as 対象年度"
        End Select


        ' The three inner joins keep only NENDO, TCD and HCD keys present in all four JISYFINP
        ' tables. A key missing from any one of them drops that row from the report.
        sSql = sSql & " from JISYFINP1 as tb1"
        sSql = sSql & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sSql = sSql & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sSql = sSql & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        '追加
        sSql = sSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql = sSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' GROUP BY over every selected column works like DISTINCT. DIV='J' is tested in the join
        ' condition rather than in WHERE, so tb1 rows without a 'J' status still appear with NULL
        ' jm1 columns. If several distinct 印刷F or check-time rows exist for one key, the tb1 row
        ' is repeated once per row.
        sSql = sSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The GENGO joins have no link to tb1, so the same era row attaches to every result row.
        ' Dates are compared as yyyyMMdd strings, whose text order matches date order. If no range
        ' covers the date, the gm columns are NULL. If ranges overlap, each row is multiplied.
        sSql = sSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql = sSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql = sSql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' The NENDO value is the Date gﾈﾝﾄﾞ turned into text by VB's default conversion, so it
        ' only matches if the column holds that same text form. TCD is numeric and goes in
        ' unquoted.
        sSql = sSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Sorting by hcd gives the report one row per insurer in code order, matching the per-row
        ' layout the report expects.
        sSql = sSql & " order by tb1.hcd"
        sSql = sSql & ";"


        Return sSql

    End Function

    ''' <summary>
    ''' Sends a two-line alert to the browser by writing a script block straight into the response,
    ''' ahead of any markup the page renders later.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim script As String
        script = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks, so an exception
        ' message cannot end the alert string early. The \n here is a literal backslash and n in
        ' VB, which JavaScript reads as a line break between the two messages.
        script = script & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        script = script & "</script>"

        ' This works only while the response is still HTML, which holds here because errors that
        ' reach JMsgBox occur before the PDF content type is set.
        Response.Write(script)

    End Sub

End Class
