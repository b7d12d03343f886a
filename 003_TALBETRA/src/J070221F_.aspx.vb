' Streams a PDF rendering of a local RDLC report built from one SQL query. On load, the page takes
' its parameters from the session object "Param", copies them into page fields, asks
' Sql_Select_Set for the query text, runs it over an ODBC connection and binds the first result
' table to ReportViewer1 as "DataSet1". The rendered bytes are written with a PDF content type and
' the response is ended, so none of the page markup follows the document. Sql_Select_Set reads
' only the page fields, so it must run after Page_Load has filled them. Errors raised inside the
' Try block, apart from the end-of-response abort, reach the browser through JMsgBox as a script
' alert.
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc

''' <summary>
''' ASP.NET creates a new page instance for each request, so the fields below hold values for one
''' request only and are refilled from the session in Page_Load.
''' </summary>
Public Class J070221F印
    Inherits System.Web.UI.Page

    '**************************************
    '　変数の定義
    '***************************************
    Dim guserid As String
    ''' <summary>
    ''' Set from pm in Page_Load. Sql_Select_Set writes it unquoted into the WHERE clause as the
    ''' tb1.TCD value, so the filter is a numeric comparison.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Only used to choose how many months stuki lies before gﾈﾝｹﾞﾂ. It is not part of the WHERE
    ''' clause, so every HCD under the selected TCD is still listed in the report.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Base date for stuki and for the gm2 era lookup in Sql_Select_Set.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Drives the tb1.NENDO filter, the eleven Wareki literal columns (this year plus five years
    ''' either side) and the gm1 era lookup.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    ''' <summary>
    ''' Used twice in Sql_Select_Set: quote-escaped as the KBN value in every JISY08KF722 subquery,
    ''' and as the Select Case key that picks the form title columns.
    ''' </summary>
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Supplies GetWareki, whose text Sql_Select_Set embeds in the query as literal columns.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Filled from Session("Param") in Page_Load; each g field used by the query is copied out of
    ''' it.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs the whole request in a fixed order: session check, field copy, query build, report
    ''' load, PDF render and write.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'ｾｯｼｮﾝが無ければ抜ける
        If Session("Param") Is Nothing Then
            ' Redirect with its default argument ends the response, so execution does not go on to
            ' read pm while it is unset.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            '保険者選択画面からの遷移
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These copies must come before the Sql_Select_Set call, because that method reads the
        ' page fields and never pm.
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

        ' Physical path of the application root with a trailing slash. The .rdlc file named below
        ' is looked up directly in that folder.
        Dim cpath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        ' Created outside the Try so the Finally block can reach it and disconnect whatever
        ' happens inside.
        Dim objDbif As New OdbcDbIf

        ' This empty DataSet is replaced by the one ExecuteSql3 returns. The name the report
        ' matches on comes from rds.Name, not from this constructor.
        Dim ds As New DataSet("DataSet1") 'データセット
        Dim rds As New ReportDataSource() 'レポートデータソース

        'sql文作成
        Dim strSelSql As String = Sql_Select_Set()
        ' The query text is built just before this Try, so a failure while building it is not
        ' caught here. Response.End inside the block throws ThreadAbortException, which the first
        ' Catch absorbs, and Finally still disconnects.
        Try
            'DB接続
            objDbif.Connect("kokuho", "kokuho", "<db-password>", -1)

            'データソース作成
            ds = objDbif.ExecuteSql3(strSelSql, -1)

            '報告書名設定
            ReportViewer1.Reset()
            ' The file name must match a report file deployed in the application root folder found
            ' in cpath.
            ReportViewer1.LocalReport.ReportPath = cpath + "J070221F印.rdlc"
            ' ReportViewer pairs a data source with the report's dataset by name, so this string
            ' must stay equal to the dataset name declared in the .rdlc.
            rds.Name = "DataSet1"
            ' Only the first table of the result is bound. Its columns are the aliases built in
            ' Sql_Select_Set, and the report fields read them by those names.
            rds.Value = ds.Tables(0)

            '再レンダリング　データ連携
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'クリアだと印刷プレビューどおり出力されます
            Response.ContentType = "Application/pdf"
            ' Render("PDF") returns the complete document as a byte array, which is written as the
            ' response body.
            Response.BinaryWrite(ReportViewer1.LocalReport.Render("PDF"))
            ' Ends the request by throwing ThreadAbortException, so no page markup is appended
            ' after the PDF bytes. That exception lands in the empty Catch below.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch tae As Threading.ThreadAbortException
            '終了時エラーとなるため　キャッチ止め
        Catch ex As Exception
            ' Shows the failure as a browser alert, with the method name as the first line and the
            ' exception message as the second.
            JMsgBox("Page_Load", ex.Message)
        Finally
            'DB切断
            objDbif.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Builds one SELECT that yields the report's rows: columns from four tables joined on NENDO,
    ''' TCD and HCD, scalar subqueries into JISY08KF722 filtered by KBN, master lookups, era text
    ''' computed in VB and embedded as literals, and a form title chosen by gskbn1. Rows are limited
    ''' to the gﾈﾝﾄﾞ year and the gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ code and sorted by hcd. Every value comes from the
    ''' page fields, so Page_Load must assign them first.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim retStr As String = ""
        ' Doubles single quotes so the value stays inside the quoted SQL literal it is placed in
        ' below; for example a value 72'1 becomes 72''1.
        Dim sKbn As String = Replace(gskbn1, "'", "''")

        '-------------------
        '   全データ
        '-------------------
        'sql文作成
        retStr = "select "

        '----国保データより-----
        retStr += " tb1.TCD as tb1_TCD"
        ' Each column is aliased with its table prefix so the same column name from different
        ' tables cannot clash in the DataTable. The report binds fields to these aliases, so
        ' renaming one here means changing the .rdlc field as well.
        retStr += ",tb1.HCD as tb1_HCD"
        retStr += ",tb1.NENDO as tb1_NENDO"
        retStr += ",tb1.J101101 as tb1_J101101"
        retStr += ",tb1.J101102 as tb1_J101102"
        retStr += ",tb1.J101103 as tb1_J101103"
        retStr += ",tb1.J101104 as tb1_J101104"
        retStr += ",tb1.J101105 as tb1_J101105"
        retStr += ",tb1.J101106 as tb1_J101106"
        retStr += ",tb1.J101107 as tb1_J101107"
        retStr += ",tb1.J101108 as tb1_J101108"
        retStr += ",tb1.J101109 as tb1_J101109"
        retStr += ",tb1.J101201 as tb1_J101201"
        retStr += ",tb1.J101202 as tb1_J101202"
        retStr += ",tb1.J101203 as tb1_J101203"
        retStr += ",tb1.J101204 as tb1_J101204"
        retStr += ",tb1.J101205 as tb1_J101205"
        retStr += ",tb1.J101206 as tb1_J101206"
        retStr += ",tb1.J101207 as tb1_J101207"
        retStr += ",tb1.J101208 as tb1_J101208"
        retStr += ",tb1.J101209 as tb1_J101209"
        retStr += ",tb1.J101301 as tb1_J101301"
        retStr += ",tb1.J101302 as tb1_J101302"
        retStr += ",tb1.J101303 as tb1_J101303"
        retStr += ",tb1.J101304 as tb1_J101304"
        retStr += ",tb1.J101305 as tb1_J101305"
        retStr += ",tb1.J101306 as tb1_J101306"
        retStr += ",tb1.J101307 as tb1_J101307"
        retStr += ",tb1.J101308 as tb1_J101308"
        retStr += ",tb1.J101309 as tb1_J101309"
        retStr += ",tb1.J101401 as tb1_J101401"
        retStr += ",tb1.J101402 as tb1_J101402"
        retStr += ",tb1.J101403 as tb1_J101403"
        retStr += ",tb1.J101404 as tb1_J101404"
        retStr += ",tb1.J101405 as tb1_J101405"
        retStr += ",tb1.J101406 as tb1_J101406"
        retStr += ",tb1.J101407 as tb1_J101407"
        retStr += ",tb1.J101408 as tb1_J101408"
        retStr += ",tb1.J101409 as tb1_J101409"
        retStr += ",tb1.J101501 as tb1_J101501"
        retStr += ",tb1.J101502 as tb1_J101502"
        retStr += ",tb1.J101503 as tb1_J101503"
        retStr += ",tb1.J101504 as tb1_J101504"
        retStr += ",tb1.J101505 as tb1_J101505"
        retStr += ",tb1.J101506 as tb1_J101506"
        retStr += ",tb1.J101507 as tb1_J101507"
        retStr += ",tb1.J101508 as tb1_J101508"
        retStr += ",tb1.J101509 as tb1_J101509"
        retStr += ",tb1.J101601 as tb1_J101601"
        retStr += ",tb1.J101602 as tb1_J101602"
        retStr += ",tb1.J101603 as tb1_J101603"
        retStr += ",tb1.J101604 as tb1_J101604"
        retStr += ",tb1.J101605 as tb1_J101605"
        retStr += ",tb1.J101606 as tb1_J101606"
        retStr += ",tb1.J101607 as tb1_J101607"
        retStr += ",tb1.J101608 as tb1_J101608"
        retStr += ",tb1.J101609 as tb1_J101609"
        retStr += ",tb1.J101701 as tb1_J101701"
        retStr += ",tb1.J101702 as tb1_J101702"
        retStr += ",tb1.J101703 as tb1_J101703"
        retStr += ",tb1.J101704 as tb1_J101704"
        retStr += ",tb1.J101705 as tb1_J101705"
        retStr += ",tb1.J101706 as tb1_J101706"
        retStr += ",tb1.J101707 as tb1_J101707"
        retStr += ",tb1.J101708 as tb1_J101708"
        retStr += ",tb1.J101709 as tb1_J101709"
        retStr += ",tb1.J101801 as tb1_J101801"
        retStr += ",tb1.J101802 as tb1_J101802"
        retStr += ",tb1.J101803 as tb1_J101803"
        retStr += ",tb1.J101804 as tb1_J101804"
        retStr += ",tb1.J101805 as tb1_J101805"
        retStr += ",tb1.J101806 as tb1_J101806"
        retStr += ",tb1.J101807 as tb1_J101807"
        retStr += ",tb1.J101808 as tb1_J101808"
        retStr += ",tb1.J101809 as tb1_J101809"
        retStr += ",tb1.J101001 as tb1_J101001"
        retStr += ",tb1.J101002 as tb1_J101002"
        retStr += ",tb1.J101003 as tb1_J101003"
        retStr += ",tb1.J101004 as tb1_J101004"
        retStr += ",tb1.J101005 as tb1_J101005"
        retStr += ",tb1.J101006 as tb1_J101006"
        retStr += ",tb1.J101007 as tb1_J101007"
        retStr += ",tb1.J101008 as tb1_J101008"
        retStr += ",tb1.J101009 as tb1_J101009"

        ' Group 19 comes after group 10 in each of the four tables. Column order does not matter
        ' to the report, which looks columns up by alias.
        retStr += ",tb1.J101901 as tb1_J101901"
        retStr += ",tb1.J101902 as tb1_J101902"
        retStr += ",tb1.J101903 as tb1_J101903"
        retStr += ",tb1.J101904 as tb1_J101904"
        retStr += ",tb1.J101905 as tb1_J101905"
        retStr += ",tb1.J101906 as tb1_J101906"
        retStr += ",tb1.J101907 as tb1_J101907"
        retStr += ",tb1.J101908 as tb1_J101908"
        retStr += ",tb1.J101909 as tb1_J101909"

        ' Same column layout as tb1, with the tb2_ prefix and J2 column names.
        retStr += ",tb2.J201101 as tb2_J201101"
        retStr += ",tb2.J201102 as tb2_J201102"
        retStr += ",tb2.J201103 as tb2_J201103"
        retStr += ",tb2.J201104 as tb2_J201104"
        retStr += ",tb2.J201105 as tb2_J201105"
        retStr += ",tb2.J201106 as tb2_J201106"
        retStr += ",tb2.J201107 as tb2_J201107"
        retStr += ",tb2.J201108 as tb2_J201108"
        retStr += ",tb2.J201109 as tb2_J201109"
        retStr += ",tb2.J201201 as tb2_J201201"
        retStr += ",tb2.J201202 as tb2_J201202"
        retStr += ",tb2.J201203 as tb2_J201203"
        retStr += ",tb2.J201204 as tb2_J201204"
        retStr += ",tb2.J201205 as tb2_J201205"
        retStr += ",tb2.J201206 as tb2_J201206"
        retStr += ",tb2.J201207 as tb2_J201207"
        retStr += ",tb2.J201208 as tb2_J201208"
        retStr += ",tb2.J201209 as tb2_J201209"
        retStr += ",tb2.J201301 as tb2_J201301"
        retStr += ",tb2.J201302 as tb2_J201302"
        retStr += ",tb2.J201303 as tb2_J201303"
        retStr += ",tb2.J201304 as tb2_J201304"
        retStr += ",tb2.J201305 as tb2_J201305"
        retStr += ",tb2.J201306 as tb2_J201306"
        retStr += ",tb2.J201307 as tb2_J201307"
        retStr += ",tb2.J201308 as tb2_J201308"
        retStr += ",tb2.J201309 as tb2_J201309"
        retStr += ",tb2.J201401 as tb2_J201401"
        retStr += ",tb2.J201402 as tb2_J201402"
        retStr += ",tb2.J201403 as tb2_J201403"
        retStr += ",tb2.J201404 as tb2_J201404"
        retStr += ",tb2.J201405 as tb2_J201405"
        retStr += ",tb2.J201406 as tb2_J201406"
        retStr += ",tb2.J201407 as tb2_J201407"
        retStr += ",tb2.J201408 as tb2_J201408"
        retStr += ",tb2.J201409 as tb2_J201409"
        retStr += ",tb2.J201501 as tb2_J201501"
        retStr += ",tb2.J201502 as tb2_J201502"
        retStr += ",tb2.J201503 as tb2_J201503"
        retStr += ",tb2.J201504 as tb2_J201504"
        retStr += ",tb2.J201505 as tb2_J201505"
        retStr += ",tb2.J201506 as tb2_J201506"
        retStr += ",tb2.J201507 as tb2_J201507"
        retStr += ",tb2.J201508 as tb2_J201508"
        retStr += ",tb2.J201509 as tb2_J201509"
        retStr += ",tb2.J201601 as tb2_J201601"
        retStr += ",tb2.J201602 as tb2_J201602"
        retStr += ",tb2.J201603 as tb2_J201603"
        retStr += ",tb2.J201604 as tb2_J201604"
        retStr += ",tb2.J201605 as tb2_J201605"
        retStr += ",tb2.J201606 as tb2_J201606"
        retStr += ",tb2.J201607 as tb2_J201607"
        retStr += ",tb2.J201608 as tb2_J201608"
        retStr += ",tb2.J201609 as tb2_J201609"
        retStr += ",tb2.J201701 as tb2_J201701"
        retStr += ",tb2.J201702 as tb2_J201702"
        retStr += ",tb2.J201703 as tb2_J201703"
        retStr += ",tb2.J201704 as tb2_J201704"
        retStr += ",tb2.J201705 as tb2_J201705"
        retStr += ",tb2.J201706 as tb2_J201706"
        retStr += ",tb2.J201707 as tb2_J201707"
        retStr += ",tb2.J201708 as tb2_J201708"
        retStr += ",tb2.J201709 as tb2_J201709"
        retStr += ",tb2.J201801 as tb2_J201801"
        retStr += ",tb2.J201802 as tb2_J201802"
        retStr += ",tb2.J201803 as tb2_J201803"
        retStr += ",tb2.J201804 as tb2_J201804"
        retStr += ",tb2.J201805 as tb2_J201805"
        retStr += ",tb2.J201806 as tb2_J201806"
        retStr += ",tb2.J201807 as tb2_J201807"
        retStr += ",tb2.J201808 as tb2_J201808"
        retStr += ",tb2.J201809 as tb2_J201809"
        retStr += ",tb2.J201001 as tb2_J201001"
        retStr += ",tb2.J201002 as tb2_J201002"
        retStr += ",tb2.J201003 as tb2_J201003"
        retStr += ",tb2.J201004 as tb2_J201004"
        retStr += ",tb2.J201005 as tb2_J201005"
        retStr += ",tb2.J201006 as tb2_J201006"
        retStr += ",tb2.J201007 as tb2_J201007"
        retStr += ",tb2.J201008 as tb2_J201008"
        retStr += ",tb2.J201009 as tb2_J201009"

        retStr += ",tb2.J201901 as tb2_J201901"
        retStr += ",tb2.J201902 as tb2_J201902"
        retStr += ",tb2.J201903 as tb2_J201903"
        retStr += ",tb2.J201904 as tb2_J201904"
        retStr += ",tb2.J201905 as tb2_J201905"
        retStr += ",tb2.J201906 as tb2_J201906"
        retStr += ",tb2.J201907 as tb2_J201907"
        retStr += ",tb2.J201908 as tb2_J201908"
        retStr += ",tb2.J201909 as tb2_J201909"

        retStr += ",tb3.J301101 as tb3_J301101"
        retStr += ",tb3.J301102 as tb3_J301102"
        retStr += ",tb3.J301103 as tb3_J301103"
        retStr += ",tb3.J301104 as tb3_J301104"
        retStr += ",tb3.J301105 as tb3_J301105"
        retStr += ",tb3.J301106 as tb3_J301106"
        retStr += ",tb3.J301107 as tb3_J301107"
        retStr += ",tb3.J301108 as tb3_J301108"
        retStr += ",tb3.J301109 as tb3_J301109"
        retStr += ",tb3.J301201 as tb3_J301201"
        retStr += ",tb3.J301202 as tb3_J301202"
        retStr += ",tb3.J301203 as tb3_J301203"
        retStr += ",tb3.J301204 as tb3_J301204"
        retStr += ",tb3.J301205 as tb3_J301205"
        retStr += ",tb3.J301206 as tb3_J301206"
        retStr += ",tb3.J301207 as tb3_J301207"
        retStr += ",tb3.J301208 as tb3_J301208"
        retStr += ",tb3.J301209 as tb3_J301209"
        retStr += ",tb3.J301301 as tb3_J301301"
        retStr += ",tb3.J301302 as tb3_J301302"
        retStr += ",tb3.J301303 as tb3_J301303"
        retStr += ",tb3.J301304 as tb3_J301304"
        retStr += ",tb3.J301305 as tb3_J301305"
        retStr += ",tb3.J301306 as tb3_J301306"
        retStr += ",tb3.J301307 as tb3_J301307"
        retStr += ",tb3.J301308 as tb3_J301308"
        retStr += ",tb3.J301309 as tb3_J301309"
        retStr += ",tb3.J301401 as tb3_J301401"
        retStr += ",tb3.J301402 as tb3_J301402"
        retStr += ",tb3.J301403 as tb3_J301403"
        retStr += ",tb3.J301404 as tb3_J301404"
        retStr += ",tb3.J301405 as tb3_J301405"
        retStr += ",tb3.J301406 as tb3_J301406"
        retStr += ",tb3.J301407 as tb3_J301407"
        retStr += ",tb3.J301408 as tb3_J301408"
        retStr += ",tb3.J301409 as tb3_J301409"
        retStr += ",tb3.J301501 as tb3_J301501"
        retStr += ",tb3.J301502 as tb3_J301502"
        retStr += ",tb3.J301503 as tb3_J301503"
        retStr += ",tb3.J301504 as tb3_J301504"
        retStr += ",tb3.J301505 as tb3_J301505"
        retStr += ",tb3.J301506 as tb3_J301506"
        retStr += ",tb3.J301507 as tb3_J301507"
        retStr += ",tb3.J301508 as tb3_J301508"
        retStr += ",tb3.J301509 as tb3_J301509"
        ' Unlike tb1 and tb2, the tb3 list has no J3016xx group; it goes from group 15 straight to
        ' group 17.
        retStr += ",tb3.J301701 as tb3_J301701"
        retStr += ",tb3.J301702 as tb3_J301702"
        retStr += ",tb3.J301703 as tb3_J301703"
        retStr += ",tb3.J301704 as tb3_J301704"
        retStr += ",tb3.J301705 as tb3_J301705"
        retStr += ",tb3.J301706 as tb3_J301706"
        retStr += ",tb3.J301707 as tb3_J301707"
        retStr += ",tb3.J301708 as tb3_J301708"
        retStr += ",tb3.J301709 as tb3_J301709"
        retStr += ",tb3.J301801 as tb3_J301801"
        retStr += ",tb3.J301802 as tb3_J301802"
        retStr += ",tb3.J301803 as tb3_J301803"
        retStr += ",tb3.J301804 as tb3_J301804"
        retStr += ",tb3.J301805 as tb3_J301805"
        retStr += ",tb3.J301806 as tb3_J301806"
        retStr += ",tb3.J301807 as tb3_J301807"
        retStr += ",tb3.J301808 as tb3_J301808"
        retStr += ",tb3.J301809 as tb3_J301809"
        retStr += ",tb3.J301001 as tb3_J301001"
        retStr += ",tb3.J301002 as tb3_J301002"
        retStr += ",tb3.J301003 as tb3_J301003"
        retStr += ",tb3.J301004 as tb3_J301004"
        retStr += ",tb3.J301005 as tb3_J301005"
        retStr += ",tb3.J301006 as tb3_J301006"
        retStr += ",tb3.J301007 as tb3_J301007"
        retStr += ",tb3.J301008 as tb3_J301008"
        retStr += ",tb3.J301009 as tb3_J301009"

        retStr += ",tb3.J301901 as tb3_J301901"
        retStr += ",tb3.J301902 as tb3_J301902"
        retStr += ",tb3.J301903 as tb3_J301903"
        retStr += ",tb3.J301904 as tb3_J301904"
        retStr += ",tb3.J301905 as tb3_J301905"
        retStr += ",tb3.J301906 as tb3_J301906"
        retStr += ",tb3.J301907 as tb3_J301907"
        retStr += ",tb3.J301908 as tb3_J301908"
        retStr += ",tb3.J301909 as tb3_J301909"

        ' Same layout as tb3, including the absence of a group 16, with the tb4_ prefix and J4
        ' column names.
        retStr += ",tb4.J401101 as tb4_J401101"
        retStr += ",tb4.J401102 as tb4_J401102"
        retStr += ",tb4.J401103 as tb4_J401103"
        retStr += ",tb4.J401104 as tb4_J401104"
        retStr += ",tb4.J401105 as tb4_J401105"
        retStr += ",tb4.J401106 as tb4_J401106"
        retStr += ",tb4.J401107 as tb4_J401107"
        retStr += ",tb4.J401108 as tb4_J401108"
        retStr += ",tb4.J401109 as tb4_J401109"
        retStr += ",tb4.J401201 as tb4_J401201"
        retStr += ",tb4.J401202 as tb4_J401202"
        retStr += ",tb4.J401203 as tb4_J401203"
        retStr += ",tb4.J401204 as tb4_J401204"
        retStr += ",tb4.J401205 as tb4_J401205"
        retStr += ",tb4.J401206 as tb4_J401206"
        retStr += ",tb4.J401207 as tb4_J401207"
        retStr += ",tb4.J401208 as tb4_J401208"
        retStr += ",tb4.J401209 as tb4_J401209"
        retStr += ",tb4.J401301 as tb4_J401301"
        retStr += ",tb4.J401302 as tb4_J401302"
        retStr += ",tb4.J401303 as tb4_J401303"
        retStr += ",tb4.J401304 as tb4_J401304"
        retStr += ",tb4.J401305 as tb4_J401305"
        retStr += ",tb4.J401306 as tb4_J401306"
        retStr += ",tb4.J401307 as tb4_J401307"
        retStr += ",tb4.J401308 as tb4_J401308"
        retStr += ",tb4.J401309 as tb4_J401309"
        retStr += ",tb4.J401401 as tb4_J401401"
        retStr += ",tb4.J401402 as tb4_J401402"
        retStr += ",tb4.J401403 as tb4_J401403"
        retStr += ",tb4.J401404 as tb4_J401404"
        retStr += ",tb4.J401405 as tb4_J401405"
        retStr += ",tb4.J401406 as tb4_J401406"
        retStr += ",tb4.J401407 as tb4_J401407"
        retStr += ",tb4.J401408 as tb4_J401408"
        retStr += ",tb4.J401409 as tb4_J401409"
        retStr += ",tb4.J401501 as tb4_J401501"
        retStr += ",tb4.J401502 as tb4_J401502"
        retStr += ",tb4.J401503 as tb4_J401503"
        retStr += ",tb4.J401504 as tb4_J401504"
        retStr += ",tb4.J401505 as tb4_J401505"
        retStr += ",tb4.J401506 as tb4_J401506"
        retStr += ",tb4.J401507 as tb4_J401507"
        retStr += ",tb4.J401508 as tb4_J401508"
        retStr += ",tb4.J401509 as tb4_J401509"
        retStr += ",tb4.J401701 as tb4_J401701"
        retStr += ",tb4.J401702 as tb4_J401702"
        retStr += ",tb4.J401703 as tb4_J401703"
        retStr += ",tb4.J401704 as tb4_J401704"
        retStr += ",tb4.J401705 as tb4_J401705"
        retStr += ",tb4.J401706 as tb4_J401706"
        retStr += ",tb4.J401707 as tb4_J401707"
        retStr += ",tb4.J401708 as tb4_J401708"
        retStr += ",tb4.J401709 as tb4_J401709"
        retStr += ",tb4.J401801 as tb4_J401801"
        retStr += ",tb4.J401802 as tb4_J401802"
        retStr += ",tb4.J401803 as tb4_J401803"
        retStr += ",tb4.J401804 as tb4_J401804"
        retStr += ",tb4.J401805 as tb4_J401805"
        retStr += ",tb4.J401806 as tb4_J401806"
        retStr += ",tb4.J401807 as tb4_J401807"
        retStr += ",tb4.J401808 as tb4_J401808"
        retStr += ",tb4.J401809 as tb4_J401809"
        retStr += ",tb4.J401001 as tb4_J401001"
        retStr += ",tb4.J401002 as tb4_J401002"
        retStr += ",tb4.J401003 as tb4_J401003"
        retStr += ",tb4.J401004 as tb4_J401004"
        retStr += ",tb4.J401005 as tb4_J401005"
        retStr += ",tb4.J401006 as tb4_J401006"
        retStr += ",tb4.J401007 as tb4_J401007"
        retStr += ",tb4.J401008 as tb4_J401008"
        retStr += ",tb4.J401009 as tb4_J401009"

        retStr += ",tb4.J401901 as tb4_J401901"
        retStr += ",tb4.J401902 as tb4_J401902"
        retStr += ",tb4.J401903 as tb4_J401903"
        retStr += ",tb4.J401904 as tb4_J401904"
        retStr += ",tb4.J401905 as tb4_J401905"
        retStr += ",tb4.J401906 as tb4_J401906"
        retStr += ",tb4.J401907 as tb4_J401907"
        retStr += ",tb4.J401908 as tb4_J401908"
        retStr += ",tb4.J401909 as tb4_J401909"

        ' Correlated scalar subquery on the same TCD and HCD keys that the hm1 join below uses. It
        ' gives NULL when no master row exists, and the database rejects the query if more than
        ' one row matches.
        retStr += ",(select HNM from 保険者マスタ where " & _
                  " TCD=tb1.TCD " & _
                  " and " & _
                  " HCD=tb1.HCD) as HNAME"

        ' Each of these subqueries reads one column from the JISY08KF722 row keyed by the current
        ' tb1 NENDO, TCD and HCD plus KBN equal to gskbn1. No matching row gives NULL for that
        ' column; more than one matching row makes the whole query fail.
        retStr += ",(select J1501 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                          " TCD=tb1.TCD " & _
                         " and " & _
                          " HCD=tb1.HCD " & _
                         " and " & _
                          " KBN='" & sKbn & "') as J1501"
        retStr += ",(select J1502 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                          " TCD=tb1.TCD " & _
                         " and " & _
                          " HCD=tb1.HCD " & _
                         " and " & _
                          " KBN='" & sKbn & "') as J1502"
        retStr += ",(select J1503 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                          " TCD=tb1.TCD " & _
                         " and " & _
                          " HCD=tb1.HCD " & _
                         " and " & _
                          " KBN='" & sKbn & "') as J1503"
        retStr += ",(select J1504 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                          " TCD=tb1.TCD " & _
                         " and " & _
                          " HCD=tb1.HCD " & _
                         " and " & _
                          " KBN='" & sKbn & "') as J1504"
        retStr += ",(select J1505 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                          " TCD=tb1.TCD " & _
                         " and " & _
                          " HCD=tb1.HCD " & _
                         " and " & _
                          " KBN='" & sKbn & "') as J1505"
        retStr += ",(select J1506 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                          " TCD=tb1.TCD " & _
                         " and " & _
                          " HCD=tb1.HCD " & _
                         " and " & _
                          " KBN='" & sKbn & "') as J1506"
        retStr += ",(select J1508 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                          " TCD=tb1.TCD " & _
                         " and " & _
                          " HCD=tb1.HCD " & _
                         " and " & _
                          " KBN='" & sKbn & "') as J1508"
        retStr += ",(select J1509 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                          " TCD=tb1.TCD " & _
                         " and " & _
                          " HCD=tb1.HCD " & _
                         " and " & _
                          " KBN='" & sKbn & "') as J1509"

        ' The J35xx group selects columns 01 to 05, 08 and 09, whereas the J15xx group above also
        ' includes 06.
        retStr += ",(select J3501 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J3501"
        retStr += ",(select J3502 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J3502"
        retStr += ",(select J3503 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J3503"
        retStr += ",(select J3504 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J3504"
        retStr += ",(select J3505 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                          " TCD=tb1.TCD " & _
                         " and " & _
                          " HCD=tb1.HCD " & _
                         " and " & _
                          " KBN='" & sKbn & "') as J3505"
        retStr += ",(select J3508 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J3508"
        retStr += ",(select J3509 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J3509"

        ' A single column from the same JISY08KF722 row as the groups around it.
        retStr += ",(select J0151 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J0151"

        ' The J25xx group follows the J15xx pattern: columns 01 to 06, 08 and 09.
        retStr += ",(select J2501 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J2501"
        retStr += ",(select J2502 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J2502"
        retStr += ",(select J2503 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J2503"
        retStr += ",(select J2504 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J2504"
        retStr += ",(select J2505 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J2505"
        retStr += ",(select J2506 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J2506"
        retStr += ",(select J2508 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J2508"
        retStr += ",(select J2509 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J2509"

        ' The J45xx group follows the J35xx pattern: columns 01 to 05, 08 and 09.
        retStr += ",(select J4501 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J4501"
        retStr += ",(select J4502 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J4502"
        retStr += ",(select J4503 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J4503"
        retStr += ",(select J4504 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J4504"
        retStr += ",(select J4505 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J4505"
        retStr += ",(select J4508 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J4508"
        retStr += ",(select J4509 from JISY08KF722 where " & _
                          " NENDO=tb1.NENDO " & _
                         " and " & _
                         " TCD=tb1.TCD " & _
                         " and " & _
                         " HCD=tb1.HCD " & _
                         " and " & _
                         " KBN='" & sKbn & "') as J4509"

        ' GetWareki runs in VB, not in the database. Its text, with every space removed, is
        ' embedded as a quoted constant, so all rows carry the same value.
        retStr += ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        ' DateAdd with "yyyy" shifts by whole years, so for gﾈﾝﾄﾞ = 2024-04-01 Wareki1 is built
        ' from 2025-04-01 and Wareki5 from 2029-04-01.
        retStr += ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        retStr += ",'" + cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2"
        retStr += ",'" + cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3"
        retStr += ",'" + cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4"
        retStr += ",'" + cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5"
        ' The 0-prefixed aliases go backwards: Wareki01 uses gﾈﾝﾄﾞ minus one year and Wareki05
        ' minus five.
        retStr += ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        retStr += ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        retStr += ",'" + cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03"
        retStr += ",'" + cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04"
        retStr += ",'" + cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"


        ' hm1 and tm1 come from left joins, so these columns are NULL when no master row matches,
        ' and the row itself is kept.
        retStr += ", hm1.TNM as hm1_TNM"
        retStr += ", hm1.HNM as hm1_HNM"
        retStr += ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive, otherwise uses hcd, always as three zero-padded
        ' digits ('FM' drops the sign space). For example oldhcd 7 gives '007'; oldhcd 0 or NULL
        ' falls to the else branch, so hcd 12 gives '012'.
        retStr += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' jm1 is a left join, so these three columns are NULL when there is no matching 状況F row
        ' with DIV 'J'.
        retStr += ", jm1.印刷F as jm1_印刷F"
        retStr += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is returned as text in HH24:MI:SS form rather than as a time value.
        retStr += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE–EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' stuki respectively.
        retStr += ", gm1.GENGO as gm1_GENGO"
        retStr += ", gm1.SDATE as gm1_SDATE"
        retStr += ", gm2.GENGO as gm2_GENGO"
        retStr += ", gm2.SDATE as gm2_SDATE"
        retStr += ", gm3.GENGO as gm3_GENGO"
        retStr += ", gm3.SDATE as gm3_SDATE"

        '支払月
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date is turned into text by VB's default, culture-dependent string conversion, not
        ' by a fixed pattern like the yyyyMMdd used in the GENGO joins.
        retStr += ",'" & stuki & "' as stuki"

        '様式名
        Select Case gskbn1
            ' gskbn1 chooses both the title texts here and the KBN filter of the subqueries above,
            ' so one value keeps the data and its heading in step.
            Case "7221"
                retStr += ",'様式第７－２（その２－１）附表' as 様式名"
                retStr += ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上一般の９割給付分）' as 対象年度"

            Case "7222"
                retStr += ",'様式第７－２（その２－２）附表' as 様式名"
                retStr += ",'（国保組合従来分（平成28年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"

            Case "7223"
                retStr += ",'様式第７－２（その２－３）附表' as 様式名"
                retStr += ",'（国保組合従来分（平成29年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"

            Case "7224"
                retStr += ",'様式第７－２（その２－４）附表' as 様式名"
                retStr += ",'（国保組合従来分（平成30年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"

            Case "7225"
                retStr += ",'様式第７－２（その２－５）附表' as 様式名"
                retStr += ",'（国保組合従来分（令和１年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"

            Case "7226"
                retStr += ",'様式第７－２（その２－６）附表' as 様式名"
                retStr += ",'（国保組合従来分（令和２年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"

            Case "7227"
                retStr += ",'様式第７－２（その２－７）附表' as 様式名"
                retStr += ",'（国保組合従来分（令和３年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"

            Case "7228"
                retStr += ",'様式第７－２（その２－８）附表' as 様式名"
                retStr += ",'（国保組合従来分（令和４年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"

            Case "7229"
                retStr += ",'様式第７－２（その２－９）附表' as 様式名"
                retStr += ",'（国保組合従来分（令和５年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"

            ' The tenth sub-form is keyed by the letter A, not by a number.
            Case "722A"
                retStr += ",'様式第７－２（その２－１０）附表' as 様式名"
                retStr += ",'（国保組合従来分（令和６年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"

            ' Any other value still emits both columns, as empty strings, so the report finds
            ' every field it binds to.
            Case Else
                retStr += ",'' as 様式名"
                retStr += ",'' as 対象年度"
        End Select


        ' The three inner joins keep only keys that exist in all four JISYFINP tables; an HCD
        ' missing from any one of them drops out of the report entirely.
        retStr += " from JISYFINP1 as tb1"
        retStr += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        retStr += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        retStr += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        ' The remaining joins are left joins, so a missing master, status or era row leaves NULL
        ' columns but never removes a row.
        retStr += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        retStr += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over every selected column makes jm1 a distinct list. DIV='J' sits in the
        ' join condition, so other DIV values only leave jm1 empty for that row. Several distinct
        ' status combinations for one key would repeat that tb1 row.
        retStr += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The dates are compared as yyyyMMdd text, which sorts in the same order as the dates.
        ' More than one overlapping GENGO range would multiply the result rows.
        retStr += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        retStr += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Uses stuki as computed above, so the era looked up here follows the same month offset as
        ' the stuki column.
        retStr += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with gﾈﾝﾄﾞ converted by VB's default Date-to-string conversion, while
        ' TCD is compared as an unquoted number. HCD is not filtered, so every HCD under the TCD
        ' appears.
        retStr += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                  " and " & _
                  " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' One report row per HCD in ascending order, as long as none of the joins repeats a row.
        retStr += " order by tb1.hcd"
        retStr += ";"

        Return retStr

    End Function

    ''' <summary>
    ''' Writes a script block that pops a browser alert with two lines; JavaScriptStringEncode
    ''' escapes quotes, backslashes and line breaks so each message stays inside the JavaScript
    ''' string literal.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim lMsg As String

        lMsg = "<script language=javascript>"
        ' VB strings have no escape sequences, so "\n" reaches the browser as a backslash followed
        ' by n, which JavaScript reads as a line break between the two messages.
        lMsg = lMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        lMsg = lMsg & "<" & "/script>"
        Response.Write(lMsg)
    End Sub

End Class
