' Produces a PDF report for the year and TCD stored in the session. Page_Load copies the session's
' Param_Struct into the g fields, and Sql_Select_Set then builds one SELECT from those fields, so
' the copy must happen first. The SELECT joins the four JISYFINP tables on NENDO/TCD/HCD and adds
' master lookups and era labels. The result is fetched over ODBC, bound as "DataSet1" to the local
' RDLC report, rendered to PDF and written to the response. A missing session sends the user to
' the login page, and other failures appear as a JavaScript alert.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

''' <summary>
''' The page has no postback handling: every request, first or repeated, runs the whole query and
''' render again.
''' </summary>
Public Class J08031F印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each g field is overwritten from the session Param_Struct on every load. Sql_Select_Set
    ''' reads gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and the screen key also uses gdiv.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Only the year and month go into the screen key, but the full yyyyMMdd form decides which
    ''' GENGO row gm2 matches, and the date three or two months earlier becomes d1date.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' The year goes into the screen key, the yyyyMMdd form into the gm1 join, the default
    ''' Date-to-String form into the NENDO filter, and the date itself is the base for the Wareki
    ''' labels.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer   ' 一覧の列インデックス
    Private gikbn2 As Integer   ' 一覧の列インデックス
    Private gikbn3 As Integer   ' 一覧の列インデックス
    Private gskbn1 As String    ' 選択区分１（テキスト名）
    Private gskbn2 As String    ' 選択区分２（テキスト名）
    Private gskbn3 As String    ' 選択区分３（テキスト名）
    Private gchkkey As String   ' チェックキー
    ''' <summary>
    ''' A VB array bound of 8 gives nine elements, indexes 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String   ' 更新チェック用

    ''' <summary>
    ''' Supplies GetWareki, which Sql_Select_Set calls eleven times to build the era-year label
    ''' columns.
    ''' </summary>
    Dim cm As New ClsCommon

    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' セッションチェック
        If Session("Param") Is Nothing Then
            ' Redirect with only a URL ends the response, so the copy into pm and the code after
            ' it do not run when the session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")

        Else
            ' CType raises InvalidCastException if the session holds an object of another type,
            ' and because this sits before the Try, JMsgBox does not report it.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)

        End If

        ' Copying into fields lets Sql_Select_Set read the values without parameters.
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
        ' The screen key built next joins fixed-width parts, for example NENDO 2020, month
        ' 2021-03, TCD 5, HCD 12 and div 1 give "2020"&"202103"&"05"&"012"&"01" =
        ' "20202021030501201". A value wider than its d2 or d3 format gets all its digits, so the
        ' key length can vary.
        gskbn3 = pm.gskbn3

        '画面キー生成
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '------------------------
        Dim report_url As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        ' Opened inside the Try and closed in its Finally, so the connection is released on
        ' success and on failure.
        Dim oDbIf As New OdbcDbIf
        ' The named empty DataSet is replaced by the one ExecuteSql3 returns, and only that
        ' result's first table reaches the report.
        Dim dsReport As DataSet = New DataSet("DataSet1")
        Dim rds As ReportDataSource = New ReportDataSource
        Dim strSQL As String
        '---------------------SQL準備---------------------

        strSQL = Sql_Select_Set()

        Try

            ' If this fails, control goes to the generic Catch, so the alert shows the connection
            ' error text.
            oDbIf.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The SQL is one string with every value embedded, and its column aliases are the
            ' field names the RDLC report reads.
            dsReport = oDbIf.ExecuteSql3(strSQL, -1)

            ' Reset clears any earlier report definition and data sources before the path and the
            ' single source are set.
            ReportViewer1.Reset()
            ' The report file is looked up in the physical folder of the application root, so
            ' J08031F印.rdlc must be deployed there under that exact name.
            ReportViewer1.LocalReport.ReportPath = report_url & "J08031F印.rdlc"

            ' The name must equal the dataset name declared inside the RDLC, or the report finds
            ' no data for its fields.
            rds.Name = "DataSet1"
            ' Only the first table is bound, and its column names come from the aliases in
            ' Sql_Select_Set.
            rds.Value = dsReport.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'pdf出力
            Dim b As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Set after rendering succeeds, so an error during Render leaves the normal HTML
            ' response for JMsgBox to write into.
            Response.ContentType = "Application/pdf"
            ' The PDF bytes are written straight into the response body in place of the page
            ' markup.
            Response.BinaryWrite(b)

            'Response.End()を呼び出した場合に発生する例外
            'System.Threading.ThreadAbortException を発生させないようにする
            Response.End()

            dsReport.Dispose()
            rds = Nothing


        Catch exT As System.Threading.ThreadAbortException
            'キャッチするが何もしない

        Catch ex As Exception
            ' Any failure in connecting, querying, loading the report or rendering lands here, and
            ' the alert shows "Page_Load" above the exception message.
            JMsgBox("Page_Load", ex.Message)

        Finally
            ' Finally also runs when Response.End raises ThreadAbortException, so the normal path
            ' closes the connection here too.
            oDbIf.Disconnect()
        End Try

    End Sub
    '
    Private Function Sql_Select_Set() As String

        ' Builds the full statement as text: the select list, the joins, a filter on NENDO and
        ' TCD, and the sort by HCD.
        Dim strSQL As String = ""

        '**************************************************************************************************************
        '検診テーブルは、KENSIN01　KENSのままだが、リポートで使用するフィールド変数は、固有の名称を使用する必要がある。
        '　　例：tb1.課税区分 as tb1_課税区分
        '　　それは、結合しているテーブルのフィールド名称が、すべて同じであると、他のテーブルのデータを参照してしまう恐れがあるため。
        '　　又、使われていないデータべースフィールドは登録ない。データセットのデータ長が増大して、
        '　　印刷時のパフォーマンスに影響が出るため。
        '**************************************************************************************************************
        strSQL = "select "

        '旧データ対応
        strSQL = strSQL & " tb1.TCD as tb1_TCD"
        ' After the three key columns, tb1 gives the groups J1011xx through J1018xx, then J1010xx
        ' and J1019xx, each with suffixes 01 to 07. Each alias is the field name the report uses,
        ' so adding, dropping or renaming one means changing the RDLC the same way.
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.J101101 as tb1_J101101"
        strSQL = strSQL & ",tb1.J101102 as tb1_J101102"
        strSQL = strSQL & ",tb1.J101103 as tb1_J101103"
        strSQL = strSQL & ",tb1.J101104 as tb1_J101104"
        strSQL = strSQL & ",tb1.J101105 as tb1_J101105"
        strSQL = strSQL & ",tb1.J101106 as tb1_J101106"
        strSQL = strSQL & ",tb1.J101107 as tb1_J101107"
        strSQL = strSQL & ",tb1.J101201 as tb1_J101201"
        strSQL = strSQL & ",tb1.J101202 as tb1_J101202"
        strSQL = strSQL & ",tb1.J101203 as tb1_J101203"
        strSQL = strSQL & ",tb1.J101204 as tb1_J101204"
        strSQL = strSQL & ",tb1.J101205 as tb1_J101205"
        strSQL = strSQL & ",tb1.J101206 as tb1_J101206"
        strSQL = strSQL & ",tb1.J101207 as tb1_J101207"
        strSQL = strSQL & ",tb1.J101301 as tb1_J101301"
        strSQL = strSQL & ",tb1.J101302 as tb1_J101302"
        strSQL = strSQL & ",tb1.J101303 as tb1_J101303"
        strSQL = strSQL & ",tb1.J101304 as tb1_J101304"
        strSQL = strSQL & ",tb1.J101305 as tb1_J101305"
        strSQL = strSQL & ",tb1.J101306 as tb1_J101306"
        strSQL = strSQL & ",tb1.J101307 as tb1_J101307"
        strSQL = strSQL & ",tb1.J101401 as tb1_J101401"
        strSQL = strSQL & ",tb1.J101402 as tb1_J101402"
        strSQL = strSQL & ",tb1.J101403 as tb1_J101403"
        strSQL = strSQL & ",tb1.J101404 as tb1_J101404"
        strSQL = strSQL & ",tb1.J101405 as tb1_J101405"
        strSQL = strSQL & ",tb1.J101406 as tb1_J101406"
        strSQL = strSQL & ",tb1.J101407 as tb1_J101407"
        strSQL = strSQL & ",tb1.J101501 as tb1_J101501"
        strSQL = strSQL & ",tb1.J101502 as tb1_J101502"
        strSQL = strSQL & ",tb1.J101503 as tb1_J101503"
        strSQL = strSQL & ",tb1.J101504 as tb1_J101504"
        strSQL = strSQL & ",tb1.J101505 as tb1_J101505"
        strSQL = strSQL & ",tb1.J101506 as tb1_J101506"
        strSQL = strSQL & ",tb1.J101507 as tb1_J101507"
        strSQL = strSQL & ",tb1.J101601 as tb1_J101601"
        strSQL = strSQL & ",tb1.J101602 as tb1_J101602"
        strSQL = strSQL & ",tb1.J101603 as tb1_J101603"
        strSQL = strSQL & ",tb1.J101604 as tb1_J101604"
        strSQL = strSQL & ",tb1.J101605 as tb1_J101605"
        strSQL = strSQL & ",tb1.J101606 as tb1_J101606"
        strSQL = strSQL & ",tb1.J101607 as tb1_J101607"
        strSQL = strSQL & ",tb1.J101701 as tb1_J101701"
        strSQL = strSQL & ",tb1.J101702 as tb1_J101702"
        strSQL = strSQL & ",tb1.J101703 as tb1_J101703"
        strSQL = strSQL & ",tb1.J101704 as tb1_J101704"
        strSQL = strSQL & ",tb1.J101705 as tb1_J101705"
        strSQL = strSQL & ",tb1.J101706 as tb1_J101706"
        strSQL = strSQL & ",tb1.J101707 as tb1_J101707"
        strSQL = strSQL & ",tb1.J101801 as tb1_J101801"
        strSQL = strSQL & ",tb1.J101802 as tb1_J101802"
        strSQL = strSQL & ",tb1.J101803 as tb1_J101803"
        strSQL = strSQL & ",tb1.J101804 as tb1_J101804"
        strSQL = strSQL & ",tb1.J101805 as tb1_J101805"
        strSQL = strSQL & ",tb1.J101806 as tb1_J101806"
        strSQL = strSQL & ",tb1.J101807 as tb1_J101807"
        strSQL = strSQL & ",tb1.J101001 as tb1_J101001"
        strSQL = strSQL & ",tb1.J101002 as tb1_J101002"
        strSQL = strSQL & ",tb1.J101003 as tb1_J101003"
        strSQL = strSQL & ",tb1.J101004 as tb1_J101004"
        strSQL = strSQL & ",tb1.J101005 as tb1_J101005"
        strSQL = strSQL & ",tb1.J101006 as tb1_J101006"
        strSQL = strSQL & ",tb1.J101007 as tb1_J101007"
        strSQL = strSQL & ",tb1.J101901 as tb1_J101901"
        strSQL = strSQL & ",tb1.J101902 as tb1_J101902"
        strSQL = strSQL & ",tb1.J101903 as tb1_J101903"
        strSQL = strSQL & ",tb1.J101904 as tb1_J101904"
        strSQL = strSQL & ",tb1.J101905 as tb1_J101905"
        strSQL = strSQL & ",tb1.J101906 as tb1_J101906"
        strSQL = strSQL & ",tb1.J101907 as tb1_J101907"
        ' tb2 repeats tb1's layout with the J201 prefix, including the J2016xx group.
        strSQL = strSQL & ",tb2.J201101 as tb2_J201101"
        strSQL = strSQL & ",tb2.J201102 as tb2_J201102"
        strSQL = strSQL & ",tb2.J201103 as tb2_J201103"
        strSQL = strSQL & ",tb2.J201104 as tb2_J201104"
        strSQL = strSQL & ",tb2.J201105 as tb2_J201105"
        strSQL = strSQL & ",tb2.J201106 as tb2_J201106"
        strSQL = strSQL & ",tb2.J201107 as tb2_J201107"
        strSQL = strSQL & ",tb2.J201201 as tb2_J201201"
        strSQL = strSQL & ",tb2.J201202 as tb2_J201202"
        strSQL = strSQL & ",tb2.J201203 as tb2_J201203"
        strSQL = strSQL & ",tb2.J201204 as tb2_J201204"
        strSQL = strSQL & ",tb2.J201205 as tb2_J201205"
        strSQL = strSQL & ",tb2.J201206 as tb2_J201206"
        strSQL = strSQL & ",tb2.J201207 as tb2_J201207"
        strSQL = strSQL & ",tb2.J201301 as tb2_J201301"
        strSQL = strSQL & ",tb2.J201302 as tb2_J201302"
        strSQL = strSQL & ",tb2.J201303 as tb2_J201303"
        strSQL = strSQL & ",tb2.J201304 as tb2_J201304"
        strSQL = strSQL & ",tb2.J201305 as tb2_J201305"
        strSQL = strSQL & ",tb2.J201306 as tb2_J201306"
        strSQL = strSQL & ",tb2.J201307 as tb2_J201307"
        strSQL = strSQL & ",tb2.J201401 as tb2_J201401"
        strSQL = strSQL & ",tb2.J201402 as tb2_J201402"
        strSQL = strSQL & ",tb2.J201403 as tb2_J201403"
        strSQL = strSQL & ",tb2.J201404 as tb2_J201404"
        strSQL = strSQL & ",tb2.J201405 as tb2_J201405"
        strSQL = strSQL & ",tb2.J201406 as tb2_J201406"
        strSQL = strSQL & ",tb2.J201407 as tb2_J201407"
        strSQL = strSQL & ",tb2.J201501 as tb2_J201501"
        strSQL = strSQL & ",tb2.J201502 as tb2_J201502"
        strSQL = strSQL & ",tb2.J201503 as tb2_J201503"
        strSQL = strSQL & ",tb2.J201504 as tb2_J201504"
        strSQL = strSQL & ",tb2.J201505 as tb2_J201505"
        strSQL = strSQL & ",tb2.J201506 as tb2_J201506"
        strSQL = strSQL & ",tb2.J201507 as tb2_J201507"
        strSQL = strSQL & ",tb2.J201601 as tb2_J201601"
        strSQL = strSQL & ",tb2.J201602 as tb2_J201602"
        strSQL = strSQL & ",tb2.J201603 as tb2_J201603"
        strSQL = strSQL & ",tb2.J201604 as tb2_J201604"
        strSQL = strSQL & ",tb2.J201605 as tb2_J201605"
        strSQL = strSQL & ",tb2.J201606 as tb2_J201606"
        strSQL = strSQL & ",tb2.J201607 as tb2_J201607"
        strSQL = strSQL & ",tb2.J201701 as tb2_J201701"
        strSQL = strSQL & ",tb2.J201702 as tb2_J201702"
        strSQL = strSQL & ",tb2.J201703 as tb2_J201703"
        strSQL = strSQL & ",tb2.J201704 as tb2_J201704"
        strSQL = strSQL & ",tb2.J201705 as tb2_J201705"
        strSQL = strSQL & ",tb2.J201706 as tb2_J201706"
        strSQL = strSQL & ",tb2.J201707 as tb2_J201707"
        strSQL = strSQL & ",tb2.J201801 as tb2_J201801"
        strSQL = strSQL & ",tb2.J201802 as tb2_J201802"
        strSQL = strSQL & ",tb2.J201803 as tb2_J201803"
        strSQL = strSQL & ",tb2.J201804 as tb2_J201804"
        strSQL = strSQL & ",tb2.J201805 as tb2_J201805"
        strSQL = strSQL & ",tb2.J201806 as tb2_J201806"
        strSQL = strSQL & ",tb2.J201807 as tb2_J201807"
        strSQL = strSQL & ",tb2.J201001 as tb2_J201001"
        strSQL = strSQL & ",tb2.J201002 as tb2_J201002"
        strSQL = strSQL & ",tb2.J201003 as tb2_J201003"
        strSQL = strSQL & ",tb2.J201004 as tb2_J201004"
        strSQL = strSQL & ",tb2.J201005 as tb2_J201005"
        strSQL = strSQL & ",tb2.J201006 as tb2_J201006"
        strSQL = strSQL & ",tb2.J201007 as tb2_J201007"
        strSQL = strSQL & ",tb2.J201901 as tb2_J201901"
        strSQL = strSQL & ",tb2.J201902 as tb2_J201902"
        strSQL = strSQL & ",tb2.J201903 as tb2_J201903"
        strSQL = strSQL & ",tb2.J201904 as tb2_J201904"
        strSQL = strSQL & ",tb2.J201905 as tb2_J201905"
        strSQL = strSQL & ",tb2.J201906 as tb2_J201906"
        strSQL = strSQL & ",tb2.J201907 as tb2_J201907"
        ' tb3 uses the J301 prefix but has no J3016xx group, so the report must not refer to
        ' tb3_J3016xx fields.
        strSQL = strSQL & ",tb3.J301101 as tb3_J301101"
        strSQL = strSQL & ",tb3.J301102 as tb3_J301102"
        strSQL = strSQL & ",tb3.J301103 as tb3_J301103"
        strSQL = strSQL & ",tb3.J301104 as tb3_J301104"
        strSQL = strSQL & ",tb3.J301105 as tb3_J301105"
        strSQL = strSQL & ",tb3.J301106 as tb3_J301106"
        strSQL = strSQL & ",tb3.J301107 as tb3_J301107"
        strSQL = strSQL & ",tb3.J301201 as tb3_J301201"
        strSQL = strSQL & ",tb3.J301202 as tb3_J301202"
        strSQL = strSQL & ",tb3.J301203 as tb3_J301203"
        strSQL = strSQL & ",tb3.J301204 as tb3_J301204"
        strSQL = strSQL & ",tb3.J301205 as tb3_J301205"
        strSQL = strSQL & ",tb3.J301206 as tb3_J301206"
        strSQL = strSQL & ",tb3.J301207 as tb3_J301207"
        strSQL = strSQL & ",tb3.J301301 as tb3_J301301"
        strSQL = strSQL & ",tb3.J301302 as tb3_J301302"
        strSQL = strSQL & ",tb3.J301303 as tb3_J301303"
        strSQL = strSQL & ",tb3.J301304 as tb3_J301304"
        strSQL = strSQL & ",tb3.J301305 as tb3_J301305"
        strSQL = strSQL & ",tb3.J301306 as tb3_J301306"
        strSQL = strSQL & ",tb3.J301307 as tb3_J301307"
        strSQL = strSQL & ",tb3.J301401 as tb3_J301401"
        strSQL = strSQL & ",tb3.J301402 as tb3_J301402"
        strSQL = strSQL & ",tb3.J301403 as tb3_J301403"
        strSQL = strSQL & ",tb3.J301404 as tb3_J301404"
        strSQL = strSQL & ",tb3.J301405 as tb3_J301405"
        strSQL = strSQL & ",tb3.J301406 as tb3_J301406"
        strSQL = strSQL & ",tb3.J301407 as tb3_J301407"
        strSQL = strSQL & ",tb3.J301501 as tb3_J301501"
        strSQL = strSQL & ",tb3.J301502 as tb3_J301502"
        strSQL = strSQL & ",tb3.J301503 as tb3_J301503"
        strSQL = strSQL & ",tb3.J301504 as tb3_J301504"
        strSQL = strSQL & ",tb3.J301505 as tb3_J301505"
        strSQL = strSQL & ",tb3.J301506 as tb3_J301506"
        strSQL = strSQL & ",tb3.J301507 as tb3_J301507"
        strSQL = strSQL & ",tb3.J301701 as tb3_J301701"
        strSQL = strSQL & ",tb3.J301702 as tb3_J301702"
        strSQL = strSQL & ",tb3.J301703 as tb3_J301703"
        strSQL = strSQL & ",tb3.J301704 as tb3_J301704"
        strSQL = strSQL & ",tb3.J301705 as tb3_J301705"
        strSQL = strSQL & ",tb3.J301706 as tb3_J301706"
        strSQL = strSQL & ",tb3.J301707 as tb3_J301707"
        strSQL = strSQL & ",tb3.J301801 as tb3_J301801"
        strSQL = strSQL & ",tb3.J301802 as tb3_J301802"
        strSQL = strSQL & ",tb3.J301803 as tb3_J301803"
        strSQL = strSQL & ",tb3.J301804 as tb3_J301804"
        strSQL = strSQL & ",tb3.J301805 as tb3_J301805"
        strSQL = strSQL & ",tb3.J301806 as tb3_J301806"
        strSQL = strSQL & ",tb3.J301807 as tb3_J301807"
        strSQL = strSQL & ",tb3.J301001 as tb3_J301001"
        strSQL = strSQL & ",tb3.J301002 as tb3_J301002"
        strSQL = strSQL & ",tb3.J301003 as tb3_J301003"
        strSQL = strSQL & ",tb3.J301004 as tb3_J301004"
        strSQL = strSQL & ",tb3.J301005 as tb3_J301005"
        strSQL = strSQL & ",tb3.J301006 as tb3_J301006"
        strSQL = strSQL & ",tb3.J301007 as tb3_J301007"
        strSQL = strSQL & ",tb3.J301901 as tb3_J301901"
        strSQL = strSQL & ",tb3.J301902 as tb3_J301902"
        strSQL = strSQL & ",tb3.J301903 as tb3_J301903"
        strSQL = strSQL & ",tb3.J301904 as tb3_J301904"
        strSQL = strSQL & ",tb3.J301905 as tb3_J301905"
        strSQL = strSQL & ",tb3.J301906 as tb3_J301906"
        strSQL = strSQL & ",tb3.J301907 as tb3_J301907"
        ' tb4 uses the J401 prefix and, like tb3, has no J4016xx group.
        strSQL = strSQL & ",tb4.J401101 as tb4_J401101"
        strSQL = strSQL & ",tb4.J401102 as tb4_J401102"
        strSQL = strSQL & ",tb4.J401103 as tb4_J401103"
        strSQL = strSQL & ",tb4.J401104 as tb4_J401104"
        strSQL = strSQL & ",tb4.J401105 as tb4_J401105"
        strSQL = strSQL & ",tb4.J401106 as tb4_J401106"
        strSQL = strSQL & ",tb4.J401107 as tb4_J401107"
        strSQL = strSQL & ",tb4.J401201 as tb4_J401201"
        strSQL = strSQL & ",tb4.J401202 as tb4_J401202"
        strSQL = strSQL & ",tb4.J401203 as tb4_J401203"
        strSQL = strSQL & ",tb4.J401204 as tb4_J401204"
        strSQL = strSQL & ",tb4.J401205 as tb4_J401205"
        strSQL = strSQL & ",tb4.J401206 as tb4_J401206"
        strSQL = strSQL & ",tb4.J401207 as tb4_J401207"
        strSQL = strSQL & ",tb4.J401301 as tb4_J401301"
        strSQL = strSQL & ",tb4.J401302 as tb4_J401302"
        strSQL = strSQL & ",tb4.J401303 as tb4_J401303"
        strSQL = strSQL & ",tb4.J401304 as tb4_J401304"
        strSQL = strSQL & ",tb4.J401305 as tb4_J401305"
        strSQL = strSQL & ",tb4.J401306 as tb4_J401306"
        strSQL = strSQL & ",tb4.J401307 as tb4_J401307"
        strSQL = strSQL & ",tb4.J401401 as tb4_J401401"
        strSQL = strSQL & ",tb4.J401402 as tb4_J401402"
        strSQL = strSQL & ",tb4.J401403 as tb4_J401403"
        strSQL = strSQL & ",tb4.J401404 as tb4_J401404"
        strSQL = strSQL & ",tb4.J401405 as tb4_J401405"
        strSQL = strSQL & ",tb4.J401406 as tb4_J401406"
        strSQL = strSQL & ",tb4.J401407 as tb4_J401407"
        strSQL = strSQL & ",tb4.J401501 as tb4_J401501"
        strSQL = strSQL & ",tb4.J401502 as tb4_J401502"
        strSQL = strSQL & ",tb4.J401503 as tb4_J401503"
        strSQL = strSQL & ",tb4.J401504 as tb4_J401504"
        strSQL = strSQL & ",tb4.J401505 as tb4_J401505"
        strSQL = strSQL & ",tb4.J401506 as tb4_J401506"
        strSQL = strSQL & ",tb4.J401507 as tb4_J401507"
        strSQL = strSQL & ",tb4.J401701 as tb4_J401701"
        strSQL = strSQL & ",tb4.J401702 as tb4_J401702"
        strSQL = strSQL & ",tb4.J401703 as tb4_J401703"
        strSQL = strSQL & ",tb4.J401704 as tb4_J401704"
        strSQL = strSQL & ",tb4.J401705 as tb4_J401705"
        strSQL = strSQL & ",tb4.J401706 as tb4_J401706"
        strSQL = strSQL & ",tb4.J401707 as tb4_J401707"
        strSQL = strSQL & ",tb4.J401801 as tb4_J401801"
        strSQL = strSQL & ",tb4.J401802 as tb4_J401802"
        strSQL = strSQL & ",tb4.J401803 as tb4_J401803"
        strSQL = strSQL & ",tb4.J401804 as tb4_J401804"
        strSQL = strSQL & ",tb4.J401805 as tb4_J401805"
        strSQL = strSQL & ",tb4.J401806 as tb4_J401806"
        strSQL = strSQL & ",tb4.J401807 as tb4_J401807"
        strSQL = strSQL & ",tb4.J401001 as tb4_J401001"
        strSQL = strSQL & ",tb4.J401002 as tb4_J401002"
        strSQL = strSQL & ",tb4.J401003 as tb4_J401003"
        strSQL = strSQL & ",tb4.J401004 as tb4_J401004"
        strSQL = strSQL & ",tb4.J401005 as tb4_J401005"
        strSQL = strSQL & ",tb4.J401006 as tb4_J401006"
        strSQL = strSQL & ",tb4.J401007 as tb4_J401007"
        strSQL = strSQL & ",tb4.J401901 as tb4_J401901"
        strSQL = strSQL & ",tb4.J401902 as tb4_J401902"
        strSQL = strSQL & ",tb4.J401903 as tb4_J401903"
        strSQL = strSQL & ",tb4.J401904 as tb4_J401904"
        strSQL = strSQL & ",tb4.J401905 as tb4_J401905"
        strSQL = strSQL & ",tb4.J401906 as tb4_J401906"
        strSQL = strSQL & ",tb4.J401907 as tb4_J401907"


        ' This is a scalar subquery, so no matching row gives NULL, and more than one matching row
        ' makes the whole query fail. The same name also comes through the hm1 join as hm1_HNM.
        strSQL = strSQL & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Each JISY09F32 column comes from its own correlated subquery on the row's NENDO, TCD and
        ' HCD, with the same NULL and one-row rule. The sets are J1501-J1506, J2501-J2506,
        ' J3501-J3505 and J4501-J4505, each followed by its 08 and 09 column and then J0151;
        ' suffix 07 never appears and 06 appears only for J1 and J2.
        strSQL = strSQL & ",(select J1501 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1501"
        strSQL = strSQL & ",(select J1502 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1502"
        strSQL = strSQL & ",(select J1503 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1503"
        strSQL = strSQL & ",(select J1504 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1504"
        strSQL = strSQL & ",(select J1505 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1505"
        strSQL = strSQL & ",(select J1506 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1506"
        strSQL = strSQL & ",(select J1508 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1508"
        strSQL = strSQL & ",(select J1509 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1509"
        strSQL = strSQL & ",(select J2501 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2501"
        strSQL = strSQL & ",(select J2502 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2502"
        strSQL = strSQL & ",(select J2503 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2503"
        strSQL = strSQL & ",(select J2504 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2504"
        strSQL = strSQL & ",(select J2505 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2505"
        strSQL = strSQL & ",(select J2506 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2506"
        strSQL = strSQL & ",(select J2508 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2508"
        strSQL = strSQL & ",(select J2509 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2509"
        strSQL = strSQL & ",(select J3501 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3501"
        strSQL = strSQL & ",(select J3502 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3502"
        strSQL = strSQL & ",(select J3503 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3503"
        strSQL = strSQL & ",(select J3504 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3504"
        strSQL = strSQL & ",(select J3505 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3505"
        strSQL = strSQL & ",(select J3508 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3508"
        strSQL = strSQL & ",(select J3509 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3509"
        strSQL = strSQL & ",(select J4501 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4501"
        strSQL = strSQL & ",(select J4502 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4502"
        strSQL = strSQL & ",(select J4503 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4503"
        strSQL = strSQL & ",(select J4504 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4504"
        strSQL = strSQL & ",(select J4505 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4505"
        strSQL = strSQL & ",(select J4508 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4508"
        strSQL = strSQL & ",(select J4509 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4509"
        strSQL = strSQL & ",(select J0151 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J0151"
        ' The era label is worked out in VB, stripped of spaces and embedded as a quoted SQL
        ' literal, so every row carries the same value.
        strSQL = strSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 are based on gﾈﾝﾄﾞ plus one to five years. For example, with gﾈﾝﾄﾞ
        ' 2020-04-01, Wareki3 comes from 2023-04-01. DateAdd moves 29 February to 28 February in a
        ' year that has no 29th.
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' Wareki01 to Wareki05 step backward one to five years in the same way.
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' These columns come from left joins, so they are NULL when no 保険者マスタ or 都道府県ﾏｽﾀ row
        ' matches, while the tb1 row is still printed.
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' A positive oldhcd is preferred over hcd, and to_char with FM000 pads to three digits
        ' without a sign blank: oldhcd 45 gives "045", and oldhcd 0 with hcd 7 gives "007". A NULL
        ' oldhcd fails the > 0 test, so hcd is used.
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '状況フラグ
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        ' The check date is passed through as stored, while the check time is turned into
        ' HH24:MI:SS text.
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        '元号取得
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        ' gm1, gm2 and gm3 give the era of gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and d1date, matching the three GENGO
        ' range joins below.
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"
        ' d1date both fills the stuki column and selects the gm3 era row, so the two always
        ' describe the same date.
        Dim d1date As Date
        ' And binds tighter than Or, so the test is HCD 1-299, or 0, or 999. For those values
        ' d1date is three months before gﾈﾝｹﾞﾂ, and for any other value it is two months before.
        ' For example, with gﾈﾝｹﾞﾂ 2021-05-01, HCD 150 gives 2021-02-01 and HCD 300 gives
        ' 2021-03-01. On a 31st, DateAdd clamps to the month end, so 2021-05-31 minus three months
        ' is 2021-02-28.
        d1date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is turned into text by VB's default Date-to-String conversion, so its format
        ' follows the current culture, unlike the yyyyMMdd strings used in the GENGO joins.
        strSQL = strSQL & ",'" & d1date & "' as stuki"

        '************************************************************************************
        '請求年度/健保＝２年前または、国保＝１年前は判定する事項をＳＱＬに組み込みできるが
        '特定健診時に請求年度が指定される方法に変更されたため、全帳票（受診券等）は、
        'ロジックを組み込まずに、FromDate\ToDateの算出は、受診券の辻褄を合わせるため
        'ロジックを組み込んで対応している。
        '************************************************************************************

        strSQL = strSQL & " from JISYFINP1 as tb1"
        ' These are inner joins, so a tb1 key missing from any of JISYFINP2 to JISYFINP4 drops out
        ' of the report, and a repeated key in any of them multiplies the output rows.
        strSQL = strSQL & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL = strSQL & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSQL = strSQL & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        ' These are left joins, so a missing master row leaves NULL columns but keeps the report
        ' row.
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column only removes identical rows. If differing 状況F rows
        ' share a key with DIV 'J', each one still yields its own output row for the same tb1 row.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The GENGO joins do not refer to tb1. Each one matches the era whose SDATE-EDATE range
        ' contains the given yyyyMMdd text. Eight-digit text sorts like the dates it holds, so for
        ' example '20190401' finds the era covering that day. Ranges that overlap on a boundary
        ' day would duplicate every row.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & d1date.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & d1date.ToString("yyyyMMdd") & "'"
        ' NENDO is compared with gﾈﾝﾄﾞ's default string form in quotes, and TCD with a bare
        ' number. HCD is not filtered, so every insurer of the TCD is printed, and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' only affects d1date.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Report rows come out in HCD order, which the report relies on for its page sequence
        ' unless it sorts on its own.
        strSQL = strSQL & " order by tb1.hcd"

        ' The trailing semicolon ends the single statement that ExecuteSql3 receives.
        strSQL = strSQL & ";"

        ' The string is returned unexecuted, and Page_Load runs it on its own connection.
        Return strSQL

    End Function
    '
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Reached only from the Catch in Page_Load. The script is written into the response at
        ' that point, ahead of the page's rendered markup.
        Dim msg As String = ""
        msg = "<script language=javascript>"
        ' The VB string is not escape-processed, so "\n" reaches the browser as backslash-n, and
        ' JavaScript turns it into a line break between the two parts. Both parts are
        ' JavaScript-encoded inside a single-quoted JavaScript string, so a quote, backslash or
        ' line break in them cannot end it.
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        ' Closes the script block so the browser runs the alert as soon as it parses it.
        msg = msg & "</script>"
        'ページ(コントロール)に出力
        Response.Write(msg)
    End Sub

End Class
