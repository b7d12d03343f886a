' Serves a PDF report for one prefecture and one fiscal year instead of an HTML page. Page_Load
' copies the session parameter struct into page fields. Sql_Select_Set reads those fields to build
' a single SELECT over four per-year tables, several master tables and per-column subqueries.
' Page_Load runs that query through OdbcDbIf, binds the first result table to a local RDLC report
' as "DataSet1", renders it to PDF and streams the bytes back. The page fields must be filled
' before Sql_Select_Set is called, because it reads them rather than the session. Errors other
' than the response-ending abort are shown through JMsgBox as a browser alert.
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Web
Imports Microsoft.VisualBasic
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Public Class J08021FZ印

    Inherits System.Web.UI.Page

    Private guserid As String

    ''' <summary>
    ''' Set from the session struct on every load; Sql_Select_Set uses the prefecture number as the
    ''' TCD filter, and the insurer number picks how many months stuki steps back.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                          '//都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                            '//保険者番号
    ''' <summary>
    ''' Used as the date matched against GENGO for the gm2 columns, and as the base from which stuki
    ''' is derived.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date '//	対象データ処理月
    ''' <summary>
    ''' Only the year part matters to most uses: it is the NENDO filter, the base of the eleven
    ''' Wareki columns and the date matched for gm1; CStr formats it with the current culture, so
    ''' the NENDO literal follows that format.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date    '//	対象データ処理年
    Private gdiv As Integer       '//	データ区分
    '
    Private gmenu As String
    Private gikbn1 As Integer '//	市町村 1.1市町村 2.2市町村
    Private gikbn2 As Integer '//	市町村 1.1市町村 2.2市町村
    Private gikbn3 As Integer '//	市町村 1.1市町村 2.2市町村
    Private gskbn1 As String '//集計区分1
    Private gskbn2 As String '//集計区分2
    Private gskbn3 As String '//集計区分2
    Private gchkkey As String '// ﾁｪｯｸｷｰ


    Private gupdchk(8) As String
    ''' <summary>
    ''' Shared helper instance; Sql_Select_Set calls its GetWareki for each of the Wareki columns.
    ''' </summary>
    Private cm As New ClsCommon
    ''' <summary>
    ''' Starts as a new default value and is replaced by the session copy in Page_Load before any
    ''' field reads it.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs the whole request: session check, field copy, query, report render and PDF write. A
    ''' normal finish ends in Response.End, whose ThreadAbortException is swallowed so it does not
    ''' trigger the alert, and the Finally block disconnects in both the success and the failure
    ''' paths.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without the session struct there is nothing to filter on; Response.Redirect with the
        ' default end-response behaviour stops the request here, so the copies below never run
        ' with empty values.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            ' CType unboxes the session object, so a value stored under "Param" of another type
            ' throws here, outside the Try.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '初期処理
        guserid = pm.guserid

        ' These copies must come before Sql_Select_Set, which reads the page fields and not pm.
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

        ' Fixed-width key built from year, processing month, prefecture, insurer and division; for
        ' example NENDO 2020, month 2020-06, prefecture 13, insurer 5, division 1 give "2020" &
        ' "202006" & "13" & "005" & "01" = "20202020061300501", and a value wider than its format
        ' (such as insurer 1000) simply lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'レポートヘッダー
        Dim MappedPath As String
        ' Physical path of the application root; the report definition J08021FZ印.rdlc is expected
        ' directly in that folder.
        MappedPath = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim oDbAccess As OdbcDbIf
        Dim ds As DataSet
        Dim rd As ReportDataSource
        Dim sSqlStr As String

        ' Created before the Try so that the Finally block always has an instance to call
        ' Disconnect on, even when Connect throws.
        oDbAccess = New OdbcDbIf()
        ds = New DataSet("DataSet1")
        ' Named "DataSet1" further down; that name must match the dataset name the RDLC report
        ' expects, or rendering fails.
        rd = New Microsoft.Reporting.WebForms.ReportDataSource

        'SQL作成
        sSqlStr = Sql_Select_Set()

        ' Any failure from connect through render lands in the general Catch and is reported by
        ' JMsgBox; the page then renders normally with the alert script written ahead of it.
        Try

            '接続オープン
            Call oDbAccess.Connect("kokuho", "kokuho", "kokuho", -1)

            'データ取得 実行
            ds = oDbAccess.ExecuteSql3(sSqlStr, -1)

            'クリア
            ReportViewer1.Reset()

            'PATH
            ReportViewer1.LocalReport.ReportPath = MappedPath + "J08021FZ印.rdlc"

            ' Only the first table of the result is bound, so the report sees exactly the rows and
            ' aliased columns produced by Sql_Select_Set.
            rd.Name = "DataSet1"
            ' The DataTable column names are the SQL aliases, for example tb1_J101101 or hm1_hcd,
            ' so renaming an alias changes what the report can bind to.
            rd.Value = ds.Tables(0)
            ' Added after Reset so the collection holds only this one source.
            ReportViewer1.LocalReport.DataSources.Add(rd)

            'PDF ファイル
            Dim btResults As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            'PDF開く
            Response.ContentType = "Application/pdf"
            ' Content type is set only after Render succeeds, so a render failure leaves the
            ' response as ordinary HTML for the alert.
            Response.BinaryWrite(btResults)
            ' Response.End raises ThreadAbortException, which the first Catch clause absorbs
            ' silently; control then passes through Finally to Disconnect.
            Response.End()

            ds.Dispose()
            rd = Nothing

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' The first line of the alert is the method name and the second line is the exception
            ' text.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            '切断
            Call oDbAccess.Disconnect()
        End Try


    End Sub

    '件数取得SQL
    Private Function Sql_Select_Set() As String

        ' The function name acts as the accumulator, so every &= below appends to the returned
        ' statement; the result is one string holding the select list, joins, filter and ordering.
        Sql_Select_Set = ""

        ' Every data column is aliased with its table prefix (tb1_ to tb4_). These aliases become
        ' the column names of the bound DataTable.
        Sql_Select_Set = "select "
        ' NENDO, TCD and HCD are the join key shared by all four data tables and by the correlated
        ' subqueries further down.
        Sql_Select_Set &= " tb1.TCD as tb1_TCD"
        Sql_Select_Set &= ",tb1.HCD as tb1_HCD"
        Sql_Select_Set &= ",tb1.NENDO as tb1_NENDO"
        ' tb1 supplies 90 columns: ten blocks of nine (J1011xx through J1019xx, then J1010xx),
        ' with the J1010xx block placed after J1018xx.
        Sql_Select_Set &= ",tb1.J101101 as tb1_J101101"
        Sql_Select_Set &= ",tb1.J101102 as tb1_J101102"
        Sql_Select_Set &= ",tb1.J101103 as tb1_J101103"
        Sql_Select_Set &= ",tb1.J101104 as tb1_J101104"
        Sql_Select_Set &= ",tb1.J101105 as tb1_J101105"
        Sql_Select_Set &= ",tb1.J101106 as tb1_J101106"
        Sql_Select_Set &= ",tb1.J101107 as tb1_J101107"
        Sql_Select_Set &= ",tb1.J101108 as tb1_J101108"
        Sql_Select_Set &= ",tb1.J101109 as tb1_J101109"
        Sql_Select_Set &= ",tb1.J101201 as tb1_J101201"
        Sql_Select_Set &= ",tb1.J101202 as tb1_J101202"
        Sql_Select_Set &= ",tb1.J101203 as tb1_J101203"
        Sql_Select_Set &= ",tb1.J101204 as tb1_J101204"
        Sql_Select_Set &= ",tb1.J101205 as tb1_J101205"
        Sql_Select_Set &= ",tb1.J101206 as tb1_J101206"
        Sql_Select_Set &= ",tb1.J101207 as tb1_J101207"
        Sql_Select_Set &= ",tb1.J101208 as tb1_J101208"
        Sql_Select_Set &= ",tb1.J101209 as tb1_J101209"
        Sql_Select_Set &= ",tb1.J101301 as tb1_J101301"
        Sql_Select_Set &= ",tb1.J101302 as tb1_J101302"
        Sql_Select_Set &= ",tb1.J101303 as tb1_J101303"
        Sql_Select_Set &= ",tb1.J101304 as tb1_J101304"
        Sql_Select_Set &= ",tb1.J101305 as tb1_J101305"
        Sql_Select_Set &= ",tb1.J101306 as tb1_J101306"
        Sql_Select_Set &= ",tb1.J101307 as tb1_J101307"
        Sql_Select_Set &= ",tb1.J101308 as tb1_J101308"
        Sql_Select_Set &= ",tb1.J101309 as tb1_J101309"
        Sql_Select_Set &= ",tb1.J101401 as tb1_J101401"
        Sql_Select_Set &= ",tb1.J101402 as tb1_J101402"
        Sql_Select_Set &= ",tb1.J101403 as tb1_J101403"
        Sql_Select_Set &= ",tb1.J101404 as tb1_J101404"
        Sql_Select_Set &= ",tb1.J101405 as tb1_J101405"
        Sql_Select_Set &= ",tb1.J101406 as tb1_J101406"
        Sql_Select_Set &= ",tb1.J101407 as tb1_J101407"
        Sql_Select_Set &= ",tb1.J101408 as tb1_J101408"
        Sql_Select_Set &= ",tb1.J101409 as tb1_J101409"
        Sql_Select_Set &= ",tb1.J101501 as tb1_J101501"
        Sql_Select_Set &= ",tb1.J101502 as tb1_J101502"
        Sql_Select_Set &= ",tb1.J101503 as tb1_J101503"
        Sql_Select_Set &= ",tb1.J101504 as tb1_J101504"
        Sql_Select_Set &= ",tb1.J101505 as tb1_J101505"
        Sql_Select_Set &= ",tb1.J101506 as tb1_J101506"
        Sql_Select_Set &= ",tb1.J101507 as tb1_J101507"
        Sql_Select_Set &= ",tb1.J101508 as tb1_J101508"
        Sql_Select_Set &= ",tb1.J101509 as tb1_J101509"
        Sql_Select_Set &= ",tb1.J101601 as tb1_J101601"
        Sql_Select_Set &= ",tb1.J101602 as tb1_J101602"
        Sql_Select_Set &= ",tb1.J101603 as tb1_J101603"
        Sql_Select_Set &= ",tb1.J101604 as tb1_J101604"
        Sql_Select_Set &= ",tb1.J101605 as tb1_J101605"
        Sql_Select_Set &= ",tb1.J101606 as tb1_J101606"
        Sql_Select_Set &= ",tb1.J101607 as tb1_J101607"
        Sql_Select_Set &= ",tb1.J101608 as tb1_J101608"
        Sql_Select_Set &= ",tb1.J101609 as tb1_J101609"
        Sql_Select_Set &= ",tb1.J101701 as tb1_J101701"
        Sql_Select_Set &= ",tb1.J101702 as tb1_J101702"
        Sql_Select_Set &= ",tb1.J101703 as tb1_J101703"
        Sql_Select_Set &= ",tb1.J101704 as tb1_J101704"
        Sql_Select_Set &= ",tb1.J101705 as tb1_J101705"
        Sql_Select_Set &= ",tb1.J101706 as tb1_J101706"
        Sql_Select_Set &= ",tb1.J101707 as tb1_J101707"
        Sql_Select_Set &= ",tb1.J101708 as tb1_J101708"
        Sql_Select_Set &= ",tb1.J101709 as tb1_J101709"
        Sql_Select_Set &= ",tb1.J101801 as tb1_J101801"
        Sql_Select_Set &= ",tb1.J101802 as tb1_J101802"
        Sql_Select_Set &= ",tb1.J101803 as tb1_J101803"
        Sql_Select_Set &= ",tb1.J101804 as tb1_J101804"
        Sql_Select_Set &= ",tb1.J101805 as tb1_J101805"
        Sql_Select_Set &= ",tb1.J101806 as tb1_J101806"
        Sql_Select_Set &= ",tb1.J101807 as tb1_J101807"
        Sql_Select_Set &= ",tb1.J101808 as tb1_J101808"
        Sql_Select_Set &= ",tb1.J101809 as tb1_J101809"
        Sql_Select_Set &= ",tb1.J101001 as tb1_J101001"
        Sql_Select_Set &= ",tb1.J101002 as tb1_J101002"
        Sql_Select_Set &= ",tb1.J101003 as tb1_J101003"
        Sql_Select_Set &= ",tb1.J101004 as tb1_J101004"
        Sql_Select_Set &= ",tb1.J101005 as tb1_J101005"
        Sql_Select_Set &= ",tb1.J101006 as tb1_J101006"
        Sql_Select_Set &= ",tb1.J101007 as tb1_J101007"
        Sql_Select_Set &= ",tb1.J101008 as tb1_J101008"
        Sql_Select_Set &= ",tb1.J101009 as tb1_J101009"
        Sql_Select_Set &= ",tb1.J101901 as tb1_J101901"
        Sql_Select_Set &= ",tb1.J101902 as tb1_J101902"
        Sql_Select_Set &= ",tb1.J101903 as tb1_J101903"
        Sql_Select_Set &= ",tb1.J101904 as tb1_J101904"
        Sql_Select_Set &= ",tb1.J101905 as tb1_J101905"
        Sql_Select_Set &= ",tb1.J101906 as tb1_J101906"
        Sql_Select_Set &= ",tb1.J101907 as tb1_J101907"
        Sql_Select_Set &= ",tb1.J101908 as tb1_J101908"
        Sql_Select_Set &= ",tb1.J101909 as tb1_J101909"
        ' tb2 follows the same 90-column layout as tb1, with the J2 prefix.
        Sql_Select_Set &= ",tb2.J201101 as tb2_J201101"
        Sql_Select_Set &= ",tb2.J201102 as tb2_J201102"
        Sql_Select_Set &= ",tb2.J201103 as tb2_J201103"
        Sql_Select_Set &= ",tb2.J201104 as tb2_J201104"
        Sql_Select_Set &= ",tb2.J201105 as tb2_J201105"
        Sql_Select_Set &= ",tb2.J201106 as tb2_J201106"
        Sql_Select_Set &= ",tb2.J201107 as tb2_J201107"
        Sql_Select_Set &= ",tb2.J201108 as tb2_J201108"
        Sql_Select_Set &= ",tb2.J201109 as tb2_J201109"
        Sql_Select_Set &= ",tb2.J201201 as tb2_J201201"
        Sql_Select_Set &= ",tb2.J201202 as tb2_J201202"
        Sql_Select_Set &= ",tb2.J201203 as tb2_J201203"
        Sql_Select_Set &= ",tb2.J201204 as tb2_J201204"
        Sql_Select_Set &= ",tb2.J201205 as tb2_J201205"
        Sql_Select_Set &= ",tb2.J201206 as tb2_J201206"
        Sql_Select_Set &= ",tb2.J201207 as tb2_J201207"
        Sql_Select_Set &= ",tb2.J201208 as tb2_J201208"
        Sql_Select_Set &= ",tb2.J201209 as tb2_J201209"
        Sql_Select_Set &= ",tb2.J201301 as tb2_J201301"
        Sql_Select_Set &= ",tb2.J201302 as tb2_J201302"
        Sql_Select_Set &= ",tb2.J201303 as tb2_J201303"
        Sql_Select_Set &= ",tb2.J201304 as tb2_J201304"
        Sql_Select_Set &= ",tb2.J201305 as tb2_J201305"
        Sql_Select_Set &= ",tb2.J201306 as tb2_J201306"
        Sql_Select_Set &= ",tb2.J201307 as tb2_J201307"
        Sql_Select_Set &= ",tb2.J201308 as tb2_J201308"
        Sql_Select_Set &= ",tb2.J201309 as tb2_J201309"
        Sql_Select_Set &= ",tb2.J201401 as tb2_J201401"
        Sql_Select_Set &= ",tb2.J201402 as tb2_J201402"
        Sql_Select_Set &= ",tb2.J201403 as tb2_J201403"
        Sql_Select_Set &= ",tb2.J201404 as tb2_J201404"
        Sql_Select_Set &= ",tb2.J201405 as tb2_J201405"
        Sql_Select_Set &= ",tb2.J201406 as tb2_J201406"
        Sql_Select_Set &= ",tb2.J201407 as tb2_J201407"
        Sql_Select_Set &= ",tb2.J201408 as tb2_J201408"
        Sql_Select_Set &= ",tb2.J201409 as tb2_J201409"
        Sql_Select_Set &= ",tb2.J201501 as tb2_J201501"
        Sql_Select_Set &= ",tb2.J201502 as tb2_J201502"
        Sql_Select_Set &= ",tb2.J201503 as tb2_J201503"
        Sql_Select_Set &= ",tb2.J201504 as tb2_J201504"
        Sql_Select_Set &= ",tb2.J201505 as tb2_J201505"
        Sql_Select_Set &= ",tb2.J201506 as tb2_J201506"
        Sql_Select_Set &= ",tb2.J201507 as tb2_J201507"
        Sql_Select_Set &= ",tb2.J201508 as tb2_J201508"
        Sql_Select_Set &= ",tb2.J201509 as tb2_J201509"
        Sql_Select_Set &= ",tb2.J201601 as tb2_J201601"
        Sql_Select_Set &= ",tb2.J201602 as tb2_J201602"
        Sql_Select_Set &= ",tb2.J201603 as tb2_J201603"
        Sql_Select_Set &= ",tb2.J201604 as tb2_J201604"
        Sql_Select_Set &= ",tb2.J201605 as tb2_J201605"
        Sql_Select_Set &= ",tb2.J201606 as tb2_J201606"
        Sql_Select_Set &= ",tb2.J201607 as tb2_J201607"
        Sql_Select_Set &= ",tb2.J201608 as tb2_J201608"
        Sql_Select_Set &= ",tb2.J201609 as tb2_J201609"
        Sql_Select_Set &= ",tb2.J201701 as tb2_J201701"
        Sql_Select_Set &= ",tb2.J201702 as tb2_J201702"
        Sql_Select_Set &= ",tb2.J201703 as tb2_J201703"
        Sql_Select_Set &= ",tb2.J201704 as tb2_J201704"
        Sql_Select_Set &= ",tb2.J201705 as tb2_J201705"
        Sql_Select_Set &= ",tb2.J201706 as tb2_J201706"
        Sql_Select_Set &= ",tb2.J201707 as tb2_J201707"
        Sql_Select_Set &= ",tb2.J201708 as tb2_J201708"
        Sql_Select_Set &= ",tb2.J201709 as tb2_J201709"
        Sql_Select_Set &= ",tb2.J201801 as tb2_J201801"
        Sql_Select_Set &= ",tb2.J201802 as tb2_J201802"
        Sql_Select_Set &= ",tb2.J201803 as tb2_J201803"
        Sql_Select_Set &= ",tb2.J201804 as tb2_J201804"
        Sql_Select_Set &= ",tb2.J201805 as tb2_J201805"
        Sql_Select_Set &= ",tb2.J201806 as tb2_J201806"
        Sql_Select_Set &= ",tb2.J201807 as tb2_J201807"
        Sql_Select_Set &= ",tb2.J201808 as tb2_J201808"
        Sql_Select_Set &= ",tb2.J201809 as tb2_J201809"
        Sql_Select_Set &= ",tb2.J201001 as tb2_J201001"
        Sql_Select_Set &= ",tb2.J201002 as tb2_J201002"
        Sql_Select_Set &= ",tb2.J201003 as tb2_J201003"
        Sql_Select_Set &= ",tb2.J201004 as tb2_J201004"
        Sql_Select_Set &= ",tb2.J201005 as tb2_J201005"
        Sql_Select_Set &= ",tb2.J201006 as tb2_J201006"
        Sql_Select_Set &= ",tb2.J201007 as tb2_J201007"
        Sql_Select_Set &= ",tb2.J201008 as tb2_J201008"
        Sql_Select_Set &= ",tb2.J201009 as tb2_J201009"
        Sql_Select_Set &= ",tb2.J201901 as tb2_J201901"
        Sql_Select_Set &= ",tb2.J201902 as tb2_J201902"
        Sql_Select_Set &= ",tb2.J201903 as tb2_J201903"
        Sql_Select_Set &= ",tb2.J201904 as tb2_J201904"
        Sql_Select_Set &= ",tb2.J201905 as tb2_J201905"
        Sql_Select_Set &= ",tb2.J201906 as tb2_J201906"
        Sql_Select_Set &= ",tb2.J201907 as tb2_J201907"
        Sql_Select_Set &= ",tb2.J201908 as tb2_J201908"
        Sql_Select_Set &= ",tb2.J201909 as tb2_J201909"
        ' tb3 supplies 81 columns: the blocks for 1 to 5, 7, 8, 0 and 9, with no J3016xx block.
        Sql_Select_Set &= ",tb3.J301101 as tb3_J301101"
        Sql_Select_Set &= ",tb3.J301102 as tb3_J301102"
        Sql_Select_Set &= ",tb3.J301103 as tb3_J301103"
        Sql_Select_Set &= ",tb3.J301104 as tb3_J301104"
        Sql_Select_Set &= ",tb3.J301105 as tb3_J301105"
        Sql_Select_Set &= ",tb3.J301106 as tb3_J301106"
        Sql_Select_Set &= ",tb3.J301107 as tb3_J301107"
        Sql_Select_Set &= ",tb3.J301108 as tb3_J301108"
        Sql_Select_Set &= ",tb3.J301109 as tb3_J301109"
        Sql_Select_Set &= ",tb3.J301201 as tb3_J301201"
        Sql_Select_Set &= ",tb3.J301202 as tb3_J301202"
        Sql_Select_Set &= ",tb3.J301203 as tb3_J301203"
        Sql_Select_Set &= ",tb3.J301204 as tb3_J301204"
        Sql_Select_Set &= ",tb3.J301205 as tb3_J301205"
        Sql_Select_Set &= ",tb3.J301206 as tb3_J301206"
        Sql_Select_Set &= ",tb3.J301207 as tb3_J301207"
        Sql_Select_Set &= ",tb3.J301208 as tb3_J301208"
        Sql_Select_Set &= ",tb3.J301209 as tb3_J301209"
        Sql_Select_Set &= ",tb3.J301301 as tb3_J301301"
        Sql_Select_Set &= ",tb3.J301302 as tb3_J301302"
        Sql_Select_Set &= ",tb3.J301303 as tb3_J301303"
        Sql_Select_Set &= ",tb3.J301304 as tb3_J301304"
        Sql_Select_Set &= ",tb3.J301305 as tb3_J301305"
        Sql_Select_Set &= ",tb3.J301306 as tb3_J301306"
        Sql_Select_Set &= ",tb3.J301307 as tb3_J301307"
        Sql_Select_Set &= ",tb3.J301308 as tb3_J301308"
        Sql_Select_Set &= ",tb3.J301309 as tb3_J301309"
        Sql_Select_Set &= ",tb3.J301401 as tb3_J301401"
        Sql_Select_Set &= ",tb3.J301402 as tb3_J301402"
        Sql_Select_Set &= ",tb3.J301403 as tb3_J301403"
        Sql_Select_Set &= ",tb3.J301404 as tb3_J301404"
        Sql_Select_Set &= ",tb3.J301405 as tb3_J301405"
        Sql_Select_Set &= ",tb3.J301406 as tb3_J301406"
        Sql_Select_Set &= ",tb3.J301407 as tb3_J301407"
        Sql_Select_Set &= ",tb3.J301408 as tb3_J301408"
        Sql_Select_Set &= ",tb3.J301409 as tb3_J301409"
        Sql_Select_Set &= ",tb3.J301501 as tb3_J301501"
        Sql_Select_Set &= ",tb3.J301502 as tb3_J301502"
        Sql_Select_Set &= ",tb3.J301503 as tb3_J301503"
        Sql_Select_Set &= ",tb3.J301504 as tb3_J301504"
        Sql_Select_Set &= ",tb3.J301505 as tb3_J301505"
        Sql_Select_Set &= ",tb3.J301506 as tb3_J301506"
        Sql_Select_Set &= ",tb3.J301507 as tb3_J301507"
        Sql_Select_Set &= ",tb3.J301508 as tb3_J301508"
        Sql_Select_Set &= ",tb3.J301509 as tb3_J301509"
        Sql_Select_Set &= ",tb3.J301701 as tb3_J301701"
        Sql_Select_Set &= ",tb3.J301702 as tb3_J301702"
        Sql_Select_Set &= ",tb3.J301703 as tb3_J301703"
        Sql_Select_Set &= ",tb3.J301704 as tb3_J301704"
        Sql_Select_Set &= ",tb3.J301705 as tb3_J301705"
        Sql_Select_Set &= ",tb3.J301706 as tb3_J301706"
        Sql_Select_Set &= ",tb3.J301707 as tb3_J301707"
        Sql_Select_Set &= ",tb3.J301708 as tb3_J301708"
        Sql_Select_Set &= ",tb3.J301709 as tb3_J301709"
        Sql_Select_Set &= ",tb3.J301801 as tb3_J301801"
        Sql_Select_Set &= ",tb3.J301802 as tb3_J301802"
        Sql_Select_Set &= ",tb3.J301803 as tb3_J301803"
        Sql_Select_Set &= ",tb3.J301804 as tb3_J301804"
        Sql_Select_Set &= ",tb3.J301805 as tb3_J301805"
        Sql_Select_Set &= ",tb3.J301806 as tb3_J301806"
        Sql_Select_Set &= ",tb3.J301807 as tb3_J301807"
        Sql_Select_Set &= ",tb3.J301808 as tb3_J301808"
        Sql_Select_Set &= ",tb3.J301809 as tb3_J301809"
        Sql_Select_Set &= ",tb3.J301001 as tb3_J301001"
        Sql_Select_Set &= ",tb3.J301002 as tb3_J301002"
        Sql_Select_Set &= ",tb3.J301003 as tb3_J301003"
        Sql_Select_Set &= ",tb3.J301004 as tb3_J301004"
        Sql_Select_Set &= ",tb3.J301005 as tb3_J301005"
        Sql_Select_Set &= ",tb3.J301006 as tb3_J301006"
        Sql_Select_Set &= ",tb3.J301007 as tb3_J301007"
        Sql_Select_Set &= ",tb3.J301008 as tb3_J301008"
        Sql_Select_Set &= ",tb3.J301009 as tb3_J301009"
        Sql_Select_Set &= ",tb3.J301901 as tb3_J301901"
        Sql_Select_Set &= ",tb3.J301902 as tb3_J301902"
        Sql_Select_Set &= ",tb3.J301903 as tb3_J301903"
        Sql_Select_Set &= ",tb3.J301904 as tb3_J301904"
        Sql_Select_Set &= ",tb3.J301905 as tb3_J301905"
        Sql_Select_Set &= ",tb3.J301906 as tb3_J301906"
        Sql_Select_Set &= ",tb3.J301907 as tb3_J301907"
        Sql_Select_Set &= ",tb3.J301908 as tb3_J301908"
        Sql_Select_Set &= ",tb3.J301909 as tb3_J301909"
        ' tb4 mirrors tb3's 81-column layout, also without a 6 block.
        Sql_Select_Set &= ",tb4.J401101 as tb4_J401101"
        Sql_Select_Set &= ",tb4.J401102 as tb4_J401102"
        Sql_Select_Set &= ",tb4.J401103 as tb4_J401103"
        Sql_Select_Set &= ",tb4.J401104 as tb4_J401104"
        Sql_Select_Set &= ",tb4.J401105 as tb4_J401105"
        Sql_Select_Set &= ",tb4.J401106 as tb4_J401106"
        Sql_Select_Set &= ",tb4.J401107 as tb4_J401107"
        Sql_Select_Set &= ",tb4.J401108 as tb4_J401108"
        Sql_Select_Set &= ",tb4.J401109 as tb4_J401109"
        Sql_Select_Set &= ",tb4.J401201 as tb4_J401201"
        Sql_Select_Set &= ",tb4.J401202 as tb4_J401202"
        Sql_Select_Set &= ",tb4.J401203 as tb4_J401203"
        Sql_Select_Set &= ",tb4.J401204 as tb4_J401204"
        Sql_Select_Set &= ",tb4.J401205 as tb4_J401205"
        Sql_Select_Set &= ",tb4.J401206 as tb4_J401206"
        Sql_Select_Set &= ",tb4.J401207 as tb4_J401207"
        Sql_Select_Set &= ",tb4.J401208 as tb4_J401208"
        Sql_Select_Set &= ",tb4.J401209 as tb4_J401209"
        Sql_Select_Set &= ",tb4.J401301 as tb4_J401301"
        Sql_Select_Set &= ",tb4.J401302 as tb4_J401302"
        Sql_Select_Set &= ",tb4.J401303 as tb4_J401303"
        Sql_Select_Set &= ",tb4.J401304 as tb4_J401304"
        Sql_Select_Set &= ",tb4.J401305 as tb4_J401305"
        Sql_Select_Set &= ",tb4.J401306 as tb4_J401306"
        Sql_Select_Set &= ",tb4.J401307 as tb4_J401307"
        Sql_Select_Set &= ",tb4.J401308 as tb4_J401308"
        Sql_Select_Set &= ",tb4.J401309 as tb4_J401309"
        Sql_Select_Set &= ",tb4.J401401 as tb4_J401401"
        Sql_Select_Set &= ",tb4.J401402 as tb4_J401402"
        Sql_Select_Set &= ",tb4.J401403 as tb4_J401403"
        Sql_Select_Set &= ",tb4.J401404 as tb4_J401404"
        Sql_Select_Set &= ",tb4.J401405 as tb4_J401405"
        Sql_Select_Set &= ",tb4.J401406 as tb4_J401406"
        Sql_Select_Set &= ",tb4.J401407 as tb4_J401407"
        Sql_Select_Set &= ",tb4.J401408 as tb4_J401408"
        Sql_Select_Set &= ",tb4.J401409 as tb4_J401409"
        Sql_Select_Set &= ",tb4.J401501 as tb4_J401501"
        Sql_Select_Set &= ",tb4.J401502 as tb4_J401502"
        Sql_Select_Set &= ",tb4.J401503 as tb4_J401503"
        Sql_Select_Set &= ",tb4.J401504 as tb4_J401504"
        Sql_Select_Set &= ",tb4.J401505 as tb4_J401505"
        Sql_Select_Set &= ",tb4.J401506 as tb4_J401506"
        Sql_Select_Set &= ",tb4.J401507 as tb4_J401507"
        Sql_Select_Set &= ",tb4.J401508 as tb4_J401508"
        Sql_Select_Set &= ",tb4.J401509 as tb4_J401509"
        Sql_Select_Set &= ",tb4.J401701 as tb4_J401701"
        Sql_Select_Set &= ",tb4.J401702 as tb4_J401702"
        Sql_Select_Set &= ",tb4.J401703 as tb4_J401703"
        Sql_Select_Set &= ",tb4.J401704 as tb4_J401704"
        Sql_Select_Set &= ",tb4.J401705 as tb4_J401705"
        Sql_Select_Set &= ",tb4.J401706 as tb4_J401706"
        Sql_Select_Set &= ",tb4.J401707 as tb4_J401707"
        Sql_Select_Set &= ",tb4.J401708 as tb4_J401708"
        Sql_Select_Set &= ",tb4.J401709 as tb4_J401709"
        Sql_Select_Set &= ",tb4.J401801 as tb4_J401801"
        Sql_Select_Set &= ",tb4.J401802 as tb4_J401802"
        Sql_Select_Set &= ",tb4.J401803 as tb4_J401803"
        Sql_Select_Set &= ",tb4.J401804 as tb4_J401804"
        Sql_Select_Set &= ",tb4.J401805 as tb4_J401805"
        Sql_Select_Set &= ",tb4.J401806 as tb4_J401806"
        Sql_Select_Set &= ",tb4.J401807 as tb4_J401807"
        Sql_Select_Set &= ",tb4.J401808 as tb4_J401808"
        Sql_Select_Set &= ",tb4.J401809 as tb4_J401809"
        Sql_Select_Set &= ",tb4.J401001 as tb4_J401001"
        Sql_Select_Set &= ",tb4.J401002 as tb4_J401002"
        Sql_Select_Set &= ",tb4.J401003 as tb4_J401003"
        Sql_Select_Set &= ",tb4.J401004 as tb4_J401004"
        Sql_Select_Set &= ",tb4.J401005 as tb4_J401005"
        Sql_Select_Set &= ",tb4.J401006 as tb4_J401006"
        Sql_Select_Set &= ",tb4.J401007 as tb4_J401007"
        Sql_Select_Set &= ",tb4.J401008 as tb4_J401008"
        Sql_Select_Set &= ",tb4.J401009 as tb4_J401009"
        Sql_Select_Set &= ",tb4.J401901 as tb4_J401901"
        Sql_Select_Set &= ",tb4.J401902 as tb4_J401902"
        Sql_Select_Set &= ",tb4.J401903 as tb4_J401903"
        Sql_Select_Set &= ",tb4.J401904 as tb4_J401904"
        Sql_Select_Set &= ",tb4.J401905 as tb4_J401905"
        Sql_Select_Set &= ",tb4.J401906 as tb4_J401906"
        Sql_Select_Set &= ",tb4.J401907 as tb4_J401907"
        Sql_Select_Set &= ",tb4.J401908 as tb4_J401908"
        Sql_Select_Set &= ",tb4.J401909 as tb4_J401909"

        '保険者
        Sql_Select_Set &= ",(select HNM from 保険者マスタ where " & _
                          " TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as HNAME"

        ' Each value from JISY09F22B is fetched by its own correlated scalar subquery matched on
        ' the row's NENDO, TCD and HCD. No matching row yields NULL, and more than one matching
        ' row makes the whole statement fail.
        Sql_Select_Set &= ",(select J1501 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J1501"
        Sql_Select_Set &= ",(select J1502 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J1502"
        Sql_Select_Set &= ",(select J1503 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J1503"
        Sql_Select_Set &= ",(select J1504 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J1504"
        Sql_Select_Set &= ",(select J1505 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J1505"
        Sql_Select_Set &= ",(select J1506 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J1506"
        Sql_Select_Set &= ",(select J1508 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J1508"
        Sql_Select_Set &= ",(select J1509 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J1509"

        ' The second group repeats the same column numbers as the first (01 to 06, 08, 09), with
        ' the J25 prefix.
        Sql_Select_Set &= ",(select J2501 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J2501"
        Sql_Select_Set &= ",(select J2502 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J2502"
        Sql_Select_Set &= ",(select J2503 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J2503"
        Sql_Select_Set &= ",(select J2504 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J2504"
        Sql_Select_Set &= ",(select J2505 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J2505"
        Sql_Select_Set &= ",(select J2506 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J2506"
        Sql_Select_Set &= ",(select J2508 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J2508"
        Sql_Select_Set &= ",(select J2509 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J2509"

        ' The third and fourth groups carry 01 to 05, 08 and 09 only.
        Sql_Select_Set &= ",(select J3501 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J3501"
        Sql_Select_Set &= ",(select J3502 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J3502"
        Sql_Select_Set &= ",(select J3503 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J3503"
        Sql_Select_Set &= ",(select J3504 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J3504"
        Sql_Select_Set &= ",(select J3505 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J3505"
        Sql_Select_Set &= ",(select J3508 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J3508"
        Sql_Select_Set &= ",(select J3509 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J3509"

        ' Same column set as the J35 group, with the J45 prefix.
        Sql_Select_Set &= ",(select J4501 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J4501"
        Sql_Select_Set &= ",(select J4502 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J4502"
        Sql_Select_Set &= ",(select J4503 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J4503"
        Sql_Select_Set &= ",(select J4504 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J4504"
        Sql_Select_Set &= ",(select J4505 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J4505"
        Sql_Select_Set &= ",(select J4508 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J4508"
        Sql_Select_Set &= ",(select J4509 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J4509"

        ' A single extra value from the same table, using the same correlated match.
        Sql_Select_Set &= ",(select J0151 from JISY09F22B where " & _
                          " NENDO=tb1.NENDO " & _
                          " and  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as J0151"

        ' The era-style year strings are computed once in VB and embedded as quoted literals, so
        ' every row carries identical values. Replace strips ASCII spaces only, so any other
        ' whitespace that GetWareki returns stays in the literal.
        Sql_Select_Set &= ",'" & cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "'" _
                          & " as Wareki"
        ' The suffixes 1 to 5 are years after gﾈﾝﾄﾞ and 01 to 05 are years before it; for example
        ' gﾈﾝﾄﾞ 2020-04-01 gives 2021-04-01 for Wareki1 and 2019-04-01 for Wareki01.
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "'" _
                          & " as Wareki1"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "'" _
                          & " as Wareki2"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "'" _
                          & " as Wareki3"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "'" _
                          & " as Wareki4"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "'" _
                          & " as Wareki5"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "'" _
                          & " as Wareki01"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "'" _
                          & " as Wareki02"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "'" _
                          & " as Wareki03"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "'" _
                          & " as Wareki04"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "'" _
                          & " as Wareki05"

        ' The hm1 and tm1 columns come from the left joins below, so they are NULL when the master
        ' rows are absent.
        Sql_Select_Set &= ", hm1.TNM as hm1_TNM"
        Sql_Select_Set &= ", hm1.HNM as hm1_HNM"
        Sql_Select_Set &= ", tm1.TNM as tm1_TNM"
        ' Prints the old insurer code when one above zero is recorded, otherwise the current one,
        ' zero-padded to three digits without a sign blank. For example, oldhcd 12 gives '012';
        ' oldhcd 0 or NULL with hcd 5 gives '005', because NULL > 0 is not true.
        Sql_Select_Set &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The status columns come from the grouped 状況F join, and the time is reduced to a
        ' HH24:MI:SS string.
        Sql_Select_Set &= ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql_Select_Set &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 give the era row that covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and dstki respectively.
        Sql_Select_Set &= ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set &= ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set &= ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set &= ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set &= ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set &= ", gm3.SDATE as gm3_SDATE"

        ' Holds the start month reported as stuki; the same value drives the gm3 era match.
        Dim dstki As Date
        ' And binds tighter than Or, so the three-month branch applies to insurer numbers 1 to
        ' 299, 0 and 999, and every other number gets two months. For example, month 2021-05-01
        ' with insurer 150 gives 2021-02-01, and with insurer 300 gives 2021-03-01.
        dstki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 _
                     , DateAdd("m", -3, gﾈﾝｹﾞﾂ) _
                     , DateAdd("m", -2, gﾈﾝｹﾞﾂ) _
                     )
        ' Concatenating a Date to a string uses the current culture's date format, and that text
        ' is what the report receives in stuki.
        Sql_Select_Set &= ",'" & dstki & "' as stuki"


        ' tb1 drives the query, and the inner joins keep a key only when all four tables have a
        ' row for the same NENDO, TCD and HCD; a key missing from any of tb2 to tb4 drops out of
        ' the report.
        Sql_Select_Set &= " from JISYFINP1 as tb1"
        ' These three joins repeat the same three-part key equality; changing the key in one join
        ' without the others would mismatch rows.
        Sql_Select_Set &= " inner join JISYFINP2 as tb2" & _
                          " on tb1.NENDO =  tb2.NENDO" & _
                          " and tb1.TCD =  tb2.TCD" & _
                          " and tb1.HCD =  tb2.HCD"
        Sql_Select_Set &= " inner join JISYFINP3 as tb3" & _
                          " on tb1.NENDO =  tb3.NENDO" & _
                          " and tb1.TCD =  tb3.TCD" & _
                          " and tb1.HCD =  tb3.HCD"
        Sql_Select_Set &= " inner join JISYFINP4 as tb4" & _
                          " on tb1.NENDO =  tb4.NENDO" & _
                          " and tb1.TCD =  tb4.TCD" & _
                          " and tb1.HCD =  tb4.HCD"

        '保険者
        Sql_Select_Set &= " left join 保険者マスタ as hm1" & _
                          " on hm1.TCD = tb1.TCD" & _
                          " and  hm1.HCD = tb1.HCD"

        '都道府県
        Sql_Select_Set &= " left join 都道府県ﾏｽﾀ as tm1" & _
                          " on tm1.TCD = tb1.TCD"

        '状況ファイル
        Sql_Select_Set &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1" & _
                          " on jm1.NENDO=tb1.NENDO" & _
                          " and jm1.TCD=tb1.TCD" & _
                          " and jm1.HCD=tb1.HCD" & _
                          " and jm1.DIV='J'"

        '元号
        Sql_Select_Set &= " left join GENGO as gm1" &
                          " on gm1.SDATE <= '" & CStr(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "'" &
                          " AND gm1.EDATE >= '" & CStr(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "'"
        ' Same range match as gm1, using the processing month instead of the fiscal year date.
        Sql_Select_Set &= " left join GENGO as gm2" &
                          " on gm2.SDATE <= '" & CStr(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "'" &
                          " AND gm2.EDATE >= '" & CStr(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "'"
        ' Same range match again, using the derived start month dstki.
        Sql_Select_Set &= " left join GENGO as gm3" &
                          " on gm3.SDATE <= '" & CStr(dstki.ToString("yyyyMMdd")) & "'" &
                          " AND gm3.EDATE >= '" & CStr(dstki.ToString("yyyyMMdd")) & "'"

        '都道府県メイン
        Sql_Select_Set &= "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'" & _
                          "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        ' The preceding filter keeps a single NENDO and TCD, so the output has one row per insurer
        ' of that prefecture and year (barring duplicates from the left joins), ordered by current
        ' insurer code.
        Sql_Select_Set &= " order by tb1.hcd"

        ' The trailing semicolon is part of the string handed unchanged to ExecuteSql3.
        Sql_Select_Set &= ";"

    End Function

    '
    ' 機能      : メッセージボックスを表示する関数
    ' 返り値    : なし
    ' 引数      : ByVal pMsg1 as string    :メッセージボックスに表示するメッセージ（１行目）
    ' 　      　: ByVal pMsg2 as string    :メッセージボックスに表示するメッセージ（２行目）
    '
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' The two messages are emitted as an inline alert script that runs when the browser parses
        ' the response.
        Dim sMsg As String
        sMsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks, so an exception
        ' message cannot end the alert's string literal early. The VB literal "\n" reaches the
        ' browser as a JavaScript escape, placing pMsg2 on the alert's second line.
        sMsg = sMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        sMsg = sMsg + "<" & "/script>"
        ' Written straight into the response at the current point; called from Page_Load, this
        ' puts the script before the page's own rendered markup.
        Response.Write(sMsg)

    End Sub


End Class
