' Turns a session's selection into a PDF report. Page_Load copies the session's Param values into
' fields. Sql_Select_Set reads those fields to build one SELECT statement, so the copy must happen
' before the statement is built. The query runs over ODBC, and its first result table is bound to
' the local report J07045F印.rdlc. The rendered PDF bytes are then written straight into the HTTP
' response, which ends the request. Any failure other than the normal end of the response is shown
' to the user through JMsgBox as a browser alert.
Imports Microsoft.Reporting.WebForms
Imports System
Imports System.Data
Imports System.Data.Odbc

''' <summary>
''' A new Page instance serves each request, so every field below starts empty and is filled again
''' by Page_Load before any other member reads it.
''' </summary>
Public Class J07045F印
    Inherits System.Web.UI.Page

    Dim guserid As String
    ''' <summary>
    ''' Becomes the TCD filter in the WHERE clause and part of gchkkey, written with at least two
    ''' digits.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Picks how many months Sql_Select_Set subtracts from gﾈﾝｹﾞﾂ for stuki, and forms part of
    ''' gchkkey with at least three digits.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Source of the stuki date and of the date matched against the GENGO ranges for gm2.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As DateTime
    ''' <summary>
    ''' Supplies the NENDO value in the WHERE clause, the date for the gm1 GENGO match, and the
    ''' leading year of gchkkey.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As DateTime
    ''' <summary>
    ''' Enters gchkkey as at least two digits; for example, 1 becomes "01" and 13 stays "13".
    ''' </summary>
    Dim gdiv As Integer          'nomal:1,nomal_bak:11  jyosai:3,jyosai_bak:13() 
    Dim gmenu As String          '1:基本入力  2：入力項目別入力  3：内容点検  4：集計  9:印刷
    Dim gikbn1 As Integer        '入力項目1    
    Dim gikbn2 As Integer        '入力項目2    
    Dim gikbn3 As Integer        '入力項目3    
    Dim gskbn1 As String          '真:グレー：他の項目が入力されている項目（アクティブでない)真以外：点検行反転とかヘッダー大分類色とか
    Dim gskbn2 As String          '真:入力済 真以外;未入力
    Dim gskbn3 As String          '真:対象　真以外：未対象にする
    ''' <summary>
    ''' Built in Page_Load by joining year, year-month, TCD, HCD and div numbers into one digit
    ''' string.
    ''' </summary>
    Dim gchkkey As String                                            'データが更新されたかチェック用キー
    Dim gupdchk(8) As String                                         'データが更新されたかチェック用

    Dim cm As New ClsCommon
    ''' <summary>
    ''' The instance created here is replaced by the object held in Session("Param") as soon as the
    ''' page loads.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' ページロード時
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim connectStrPath As String
        Dim strSQL1 As String

        ' A missing Param means there is no session state to build the query from.
        ' Response.Redirect with one argument ends the response by raising ThreadAbortException,
        ' so none of the code below runs in that case.
        If Session.Item("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Session items are typed Object, so this assignment depends on late binding to become
            ' a Param_Struct.
            pm = Session.Item("Param")
        End If

        ' Each field is copied here because Sql_Select_Set reads the fields, not pm, when it
        ' builds the SQL.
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

        ' Worked example: gﾈﾝﾄﾞ 2019-04-01, gﾈﾝｹﾞﾂ 2019-06-01, TCD 13, HCD 5 and gdiv 1 give
        ' "2019"+"201906"+"13"+"005"+"01", which is "20192019061300501". The "d2"/"d3" formats pad
        ' but never truncate, so larger numbers make the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' This is the physical folder of the application root. The .rdlc file name is appended to
        ' it directly, so the report file has to sit in that folder.
        connectStrPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' OdbcDbIf wraps the database access. The same instance is connected, queried and then
        ' disconnected in the Finally block.
        Dim My_Db As New OdbcDbIf()
        ' This empty DataSet is replaced by the one that ExecuteSql3 returns.
        Dim DataSet10 As New DataSet("DataSet1")
        ' The ReportDataSource that links the query result to the report's dataset.
        Dim DataSet11 As New Microsoft.Reporting.WebForms.ReportDataSource()
        'SQL
        strSQL1 = Sql_Select_Set()

        Try
            ' The connection must be open before ExecuteSql3 is called. Disconnect in the Finally
            ' block runs whether this call succeeds or not.
            My_Db.Connect("kokuho", "kokuho", "<password>", -1)
            ' Only Tables(0) of the returned set is used. Each key row of the joined tables
            ' becomes one report row, ordered by HCD.
            DataSet10 = My_Db.ExecuteSql3(strSQL1, -1)

            ' Reset drops any report definition and data sources that are already loaded, so the
            ' single source added below is the only one the report sees.
            ReportViewer1.Reset()
            ' The path is set after Reset because Reset clears the LocalReport settings.
            ReportViewer1.LocalReport.ReportPath = connectStrPath & "J07045F印.rdlc"
            With DataSet11
                ' A local report binds data by name, so "DataSet1" must match the dataset name
                ' declared inside J07045F印.rdlc, or rendering fails.
                .Name = "DataSet1"
                .Value = DataSet10.Tables(0)
            End With
            ' The data source must be added before Render, because rendering reads the data at
            ' that moment.
            ReportViewer1.LocalReport.DataSources.Add(DataSet11)

            Dim b() As Byte
            ' "PDF" picks the PDF renderer. The remaining arguments (device info, then the mime
            ' type, encoding, extension, stream and warning outputs) are passed as Nothing, so
            ' those extra outputs are not kept.
            b = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The content type lets the browser treat the body as a PDF and not as HTML.
            Response.ContentType = "Application/pdf"        'ブラウザが認識出来ない場合にはnemuProperty.ContentTypeを指定
            Response.BinaryWrite(b)             'PDFとしてダウンロード
            ' Response.End stops the request by raising ThreadAbortException. The first Catch
            ' below receives it, so a finished download never reaches the JMsgBox alert.
            Response.End()
            DataSet10.Dispose()
            DataSet11 = Nothing
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' The ThreadAbortException Catch must stay above this one, because
            ' ThreadAbortException derives from Exception and would otherwise show up here as an
            ' error alert. Any other failure is written as an alert script, and the page then
            ' carries on through its normal rendering.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' The Finally block also runs during the thread abort raised by Response.End, so the
            ' ODBC connection is closed after both success and failure.
            My_Db.Disconnect()
        End Try

    End Sub

    ''' <summary>
    '''　SQL文の作成
    ''' </summary>
    Private Function Sql_Select_Set() As String
        ' The statement is built as one string. It joins the four JISYFINP tables and the master
        ' tables for the chosen NENDO and TCD.
        Dim strSql As String = ""

        'SQL
        strSql = "select "


        ' Columns from each table are aliased with a tbN_ prefix, so the names stay unique in the
        ' DataTable and match the field names the report expects.
        strSql &= " tb1.TCD as tb1_TCD"
        strSql &= ",tb1.HCD as tb1_HCD"
        strSql &= ",tb1.NENDO as tb1_NENDO"

        ' tb1 supplies ten groups of nine columns (J1011xx to J1019xx plus J1010xx), 90 fields in
        ' all.
        strSql &= ",tb1.J101101 as tb1_J101101"
        strSql &= ",tb1.J101102 as tb1_J101102"
        strSql &= ",tb1.J101103 as tb1_J101103"
        strSql &= ",tb1.J101104 as tb1_J101104"
        strSql &= ",tb1.J101105 as tb1_J101105"
        strSql &= ",tb1.J101106 as tb1_J101106"
        strSql &= ",tb1.J101107 as tb1_J101107"
        strSql &= ",tb1.J101108 as tb1_J101108"
        strSql &= ",tb1.J101109 as tb1_J101109"
        strSql &= ",tb1.J101201 as tb1_J101201"
        strSql &= ",tb1.J101202 as tb1_J101202"
        strSql &= ",tb1.J101203 as tb1_J101203"
        strSql &= ",tb1.J101204 as tb1_J101204"
        strSql &= ",tb1.J101205 as tb1_J101205"
        strSql &= ",tb1.J101206 as tb1_J101206"
        strSql &= ",tb1.J101207 as tb1_J101207"
        strSql &= ",tb1.J101208 as tb1_J101208"
        strSql &= ",tb1.J101209 as tb1_J101209"
        strSql &= ",tb1.J101301 as tb1_J101301"
        strSql &= ",tb1.J101302 as tb1_J101302"
        strSql &= ",tb1.J101303 as tb1_J101303"
        strSql &= ",tb1.J101304 as tb1_J101304"
        strSql &= ",tb1.J101305 as tb1_J101305"
        strSql &= ",tb1.J101306 as tb1_J101306"
        strSql &= ",tb1.J101307 as tb1_J101307"
        strSql &= ",tb1.J101308 as tb1_J101308"
        strSql &= ",tb1.J101309 as tb1_J101309"

        strSql &= ",tb1.J101401 as tb1_J101401"
        strSql &= ",tb1.J101402 as tb1_J101402"
        strSql &= ",tb1.J101403 as tb1_J101403"
        strSql &= ",tb1.J101404 as tb1_J101404"
        strSql &= ",tb1.J101405 as tb1_J101405"
        strSql &= ",tb1.J101406 as tb1_J101406"
        strSql &= ",tb1.J101407 as tb1_J101407"
        strSql &= ",tb1.J101408 as tb1_J101408"
        strSql &= ",tb1.J101409 as tb1_J101409"

        strSql &= ",tb1.J101501 as tb1_J101501"
        strSql &= ",tb1.J101502 as tb1_J101502"
        strSql &= ",tb1.J101503 as tb1_J101503"
        strSql &= ",tb1.J101504 as tb1_J101504"
        strSql &= ",tb1.J101505 as tb1_J101505"
        strSql &= ",tb1.J101506 as tb1_J101506"
        strSql &= ",tb1.J101507 as tb1_J101507"
        strSql &= ",tb1.J101508 as tb1_J101508"
        strSql &= ",tb1.J101509 as tb1_J101509"

        strSql &= ",tb1.J101601 as tb1_J101601"
        strSql &= ",tb1.J101602 as tb1_J101602"
        strSql &= ",tb1.J101603 as tb1_J101603"
        strSql &= ",tb1.J101604 as tb1_J101604"
        strSql &= ",tb1.J101605 as tb1_J101605"
        strSql &= ",tb1.J101606 as tb1_J101606"
        strSql &= ",tb1.J101607 as tb1_J101607"
        strSql &= ",tb1.J101608 as tb1_J101608"
        strSql &= ",tb1.J101609 as tb1_J101609"

        strSql &= ",tb1.J101701 as tb1_J101701"
        strSql &= ",tb1.J101702 as tb1_J101702"
        strSql &= ",tb1.J101703 as tb1_J101703"
        strSql &= ",tb1.J101704 as tb1_J101704"
        strSql &= ",tb1.J101705 as tb1_J101705"
        strSql &= ",tb1.J101706 as tb1_J101706"
        strSql &= ",tb1.J101707 as tb1_J101707"
        strSql &= ",tb1.J101708 as tb1_J101708"
        strSql &= ",tb1.J101709 as tb1_J101709"

        strSql &= ",tb1.J101801 as tb1_J101801"
        strSql &= ",tb1.J101802 as tb1_J101802"
        strSql &= ",tb1.J101803 as tb1_J101803"
        strSql &= ",tb1.J101804 as tb1_J101804"
        strSql &= ",tb1.J101805 as tb1_J101805"
        strSql &= ",tb1.J101806 as tb1_J101806"
        strSql &= ",tb1.J101807 as tb1_J101807"
        strSql &= ",tb1.J101808 as tb1_J101808"
        strSql &= ",tb1.J101809 as tb1_J101809"

        strSql &= ",tb1.J101001 as tb1_J101001"
        strSql &= ",tb1.J101002 as tb1_J101002"
        strSql &= ",tb1.J101003 as tb1_J101003"
        strSql &= ",tb1.J101004 as tb1_J101004"
        strSql &= ",tb1.J101005 as tb1_J101005"
        strSql &= ",tb1.J101006 as tb1_J101006"
        strSql &= ",tb1.J101007 as tb1_J101007"
        strSql &= ",tb1.J101008 as tb1_J101008"
        strSql &= ",tb1.J101009 as tb1_J101009"

        strSql &= ",tb1.J101901 as tb1_J101901"
        strSql &= ",tb1.J101902 as tb1_J101902"
        strSql &= ",tb1.J101903 as tb1_J101903"
        strSql &= ",tb1.J101904 as tb1_J101904"
        strSql &= ",tb1.J101905 as tb1_J101905"
        strSql &= ",tb1.J101906 as tb1_J101906"
        strSql &= ",tb1.J101907 as tb1_J101907"
        strSql &= ",tb1.J101908 as tb1_J101908"
        strSql &= ",tb1.J101909 as tb1_J101909"

        ' tb2 repeats the tb1 layout with the J2 prefix: ten groups of nine, 90 fields.
        strSql &= ",tb2.J201101 as tb2_J201101"
        strSql &= ",tb2.J201102 as tb2_J201102"
        strSql &= ",tb2.J201103 as tb2_J201103"
        strSql &= ",tb2.J201104 as tb2_J201104"
        strSql &= ",tb2.J201105 as tb2_J201105"
        strSql &= ",tb2.J201106 as tb2_J201106"
        strSql &= ",tb2.J201107 as tb2_J201107"
        strSql &= ",tb2.J201108 as tb2_J201108"
        strSql &= ",tb2.J201109 as tb2_J201109"
        strSql &= ",tb2.J201201 as tb2_J201201"
        strSql &= ",tb2.J201202 as tb2_J201202"
        strSql &= ",tb2.J201203 as tb2_J201203"
        strSql &= ",tb2.J201204 as tb2_J201204"
        strSql &= ",tb2.J201205 as tb2_J201205"
        strSql &= ",tb2.J201206 as tb2_J201206"
        strSql &= ",tb2.J201207 as tb2_J201207"
        strSql &= ",tb2.J201208 as tb2_J201208"
        strSql &= ",tb2.J201209 as tb2_J201209"
        strSql &= ",tb2.J201301 as tb2_J201301"
        strSql &= ",tb2.J201302 as tb2_J201302"
        strSql &= ",tb2.J201303 as tb2_J201303"
        strSql &= ",tb2.J201304 as tb2_J201304"
        strSql &= ",tb2.J201305 as tb2_J201305"
        strSql &= ",tb2.J201306 as tb2_J201306"
        strSql &= ",tb2.J201307 as tb2_J201307"
        strSql &= ",tb2.J201308 as tb2_J201308"
        strSql &= ",tb2.J201309 as tb2_J201309"

        strSql &= ",tb2.J201401 as tb2_J201401"
        strSql &= ",tb2.J201402 as tb2_J201402"
        strSql &= ",tb2.J201403 as tb2_J201403"
        strSql &= ",tb2.J201404 as tb2_J201404"
        strSql &= ",tb2.J201405 as tb2_J201405"
        strSql &= ",tb2.J201406 as tb2_J201406"
        strSql &= ",tb2.J201407 as tb2_J201407"
        strSql &= ",tb2.J201408 as tb2_J201408"
        strSql &= ",tb2.J201409 as tb2_J201409"

        strSql &= ",tb2.J201501 as tb2_J201501"
        strSql &= ",tb2.J201502 as tb2_J201502"
        strSql &= ",tb2.J201503 as tb2_J201503"
        strSql &= ",tb2.J201504 as tb2_J201504"
        strSql &= ",tb2.J201505 as tb2_J201505"
        strSql &= ",tb2.J201506 as tb2_J201506"
        strSql &= ",tb2.J201507 as tb2_J201507"
        strSql &= ",tb2.J201508 as tb2_J201508"
        strSql &= ",tb2.J201509 as tb2_J201509"

        strSql &= ",tb2.J201601 as tb2_J201601"
        strSql &= ",tb2.J201602 as tb2_J201602"
        strSql &= ",tb2.J201603 as tb2_J201603"
        strSql &= ",tb2.J201604 as tb2_J201604"
        strSql &= ",tb2.J201605 as tb2_J201605"
        strSql &= ",tb2.J201606 as tb2_J201606"
        strSql &= ",tb2.J201607 as tb2_J201607"
        strSql &= ",tb2.J201608 as tb2_J201608"
        strSql &= ",tb2.J201609 as tb2_J201609"

        strSql &= ",tb2.J201701 as tb2_J201701"
        strSql &= ",tb2.J201702 as tb2_J201702"
        strSql &= ",tb2.J201703 as tb2_J201703"
        strSql &= ",tb2.J201704 as tb2_J201704"
        strSql &= ",tb2.J201705 as tb2_J201705"
        strSql &= ",tb2.J201706 as tb2_J201706"
        strSql &= ",tb2.J201707 as tb2_J201707"
        strSql &= ",tb2.J201708 as tb2_J201708"
        strSql &= ",tb2.J201709 as tb2_J201709"

        strSql &= ",tb2.J201801 as tb2_J201801"
        strSql &= ",tb2.J201802 as tb2_J201802"
        strSql &= ",tb2.J201803 as tb2_J201803"
        strSql &= ",tb2.J201804 as tb2_J201804"
        strSql &= ",tb2.J201805 as tb2_J201805"
        strSql &= ",tb2.J201806 as tb2_J201806"
        strSql &= ",tb2.J201807 as tb2_J201807"
        strSql &= ",tb2.J201808 as tb2_J201808"
        strSql &= ",tb2.J201809 as tb2_J201809"

        strSql &= ",tb2.J201001 as tb2_J201001"
        strSql &= ",tb2.J201002 as tb2_J201002"
        strSql &= ",tb2.J201003 as tb2_J201003"
        strSql &= ",tb2.J201004 as tb2_J201004"
        strSql &= ",tb2.J201005 as tb2_J201005"
        strSql &= ",tb2.J201006 as tb2_J201006"
        strSql &= ",tb2.J201007 as tb2_J201007"
        strSql &= ",tb2.J201008 as tb2_J201008"
        strSql &= ",tb2.J201009 as tb2_J201009"

        strSql &= ",tb2.J201901 as tb2_J201901"
        strSql &= ",tb2.J201902 as tb2_J201902"
        strSql &= ",tb2.J201903 as tb2_J201903"
        strSql &= ",tb2.J201904 as tb2_J201904"
        strSql &= ",tb2.J201905 as tb2_J201905"
        strSql &= ",tb2.J201906 as tb2_J201906"
        strSql &= ",tb2.J201907 as tb2_J201907"
        strSql &= ",tb2.J201908 as tb2_J201908"
        strSql &= ",tb2.J201909 as tb2_J201909"

        ' tb3 has nine groups. There is no J3016xx group, so 81 fields come from this table.
        strSql &= ",tb3.J301101 as tb3_J301101"
        strSql &= ",tb3.J301102 as tb3_J301102"
        strSql &= ",tb3.J301103 as tb3_J301103"
        strSql &= ",tb3.J301104 as tb3_J301104"
        strSql &= ",tb3.J301105 as tb3_J301105"
        strSql &= ",tb3.J301106 as tb3_J301106"
        strSql &= ",tb3.J301107 as tb3_J301107"
        strSql &= ",tb3.J301108 as tb3_J301108"
        strSql &= ",tb3.J301109 as tb3_J301109"
        strSql &= ",tb3.J301201 as tb3_J301201"
        strSql &= ",tb3.J301202 as tb3_J301202"
        strSql &= ",tb3.J301203 as tb3_J301203"
        strSql &= ",tb3.J301204 as tb3_J301204"
        strSql &= ",tb3.J301205 as tb3_J301205"
        strSql &= ",tb3.J301206 as tb3_J301206"
        strSql &= ",tb3.J301207 as tb3_J301207"
        strSql &= ",tb3.J301208 as tb3_J301208"
        strSql &= ",tb3.J301209 as tb3_J301209"
        strSql &= ",tb3.J301301 as tb3_J301301"
        strSql &= ",tb3.J301302 as tb3_J301302"
        strSql &= ",tb3.J301303 as tb3_J301303"
        strSql &= ",tb3.J301304 as tb3_J301304"
        strSql &= ",tb3.J301305 as tb3_J301305"
        strSql &= ",tb3.J301306 as tb3_J301306"
        strSql &= ",tb3.J301307 as tb3_J301307"
        strSql &= ",tb3.J301308 as tb3_J301308"
        strSql &= ",tb3.J301309 as tb3_J301309"

        strSql &= ",tb3.J301401 as tb3_J301401"
        strSql &= ",tb3.J301402 as tb3_J301402"
        strSql &= ",tb3.J301403 as tb3_J301403"
        strSql &= ",tb3.J301404 as tb3_J301404"
        strSql &= ",tb3.J301405 as tb3_J301405"
        strSql &= ",tb3.J301406 as tb3_J301406"
        strSql &= ",tb3.J301407 as tb3_J301407"
        strSql &= ",tb3.J301408 as tb3_J301408"
        strSql &= ",tb3.J301409 as tb3_J301409"

        strSql &= ",tb3.J301501 as tb3_J301501"
        strSql &= ",tb3.J301502 as tb3_J301502"
        strSql &= ",tb3.J301503 as tb3_J301503"
        strSql &= ",tb3.J301504 as tb3_J301504"
        strSql &= ",tb3.J301505 as tb3_J301505"
        strSql &= ",tb3.J301506 as tb3_J301506"
        strSql &= ",tb3.J301507 as tb3_J301507"
        strSql &= ",tb3.J301508 as tb3_J301508"
        strSql &= ",tb3.J301509 as tb3_J301509"

        strSql &= ",tb3.J301701 as tb3_J301701"
        strSql &= ",tb3.J301702 as tb3_J301702"
        strSql &= ",tb3.J301703 as tb3_J301703"
        strSql &= ",tb3.J301704 as tb3_J301704"
        strSql &= ",tb3.J301705 as tb3_J301705"
        strSql &= ",tb3.J301706 as tb3_J301706"
        strSql &= ",tb3.J301707 as tb3_J301707"
        strSql &= ",tb3.J301708 as tb3_J301708"
        strSql &= ",tb3.J301709 as tb3_J301709"

        strSql &= ",tb3.J301801 as tb3_J301801"
        strSql &= ",tb3.J301802 as tb3_J301802"
        strSql &= ",tb3.J301803 as tb3_J301803"
        strSql &= ",tb3.J301804 as tb3_J301804"
        strSql &= ",tb3.J301805 as tb3_J301805"
        strSql &= ",tb3.J301806 as tb3_J301806"
        strSql &= ",tb3.J301807 as tb3_J301807"
        strSql &= ",tb3.J301808 as tb3_J301808"
        strSql &= ",tb3.J301809 as tb3_J301809"

        strSql &= ",tb3.J301001 as tb3_J301001"
        strSql &= ",tb3.J301002 as tb3_J301002"
        strSql &= ",tb3.J301003 as tb3_J301003"
        strSql &= ",tb3.J301004 as tb3_J301004"
        strSql &= ",tb3.J301005 as tb3_J301005"
        strSql &= ",tb3.J301006 as tb3_J301006"
        strSql &= ",tb3.J301007 as tb3_J301007"
        strSql &= ",tb3.J301008 as tb3_J301008"
        strSql &= ",tb3.J301009 as tb3_J301009"

        strSql &= ",tb3.J301901 as tb3_J301901"
        strSql &= ",tb3.J301902 as tb3_J301902"
        strSql &= ",tb3.J301903 as tb3_J301903"
        strSql &= ",tb3.J301904 as tb3_J301904"
        strSql &= ",tb3.J301905 as tb3_J301905"
        strSql &= ",tb3.J301906 as tb3_J301906"
        strSql &= ",tb3.J301907 as tb3_J301907"
        strSql &= ",tb3.J301908 as tb3_J301908"
        strSql &= ",tb3.J301909 as tb3_J301909"

        ' tb4 follows the tb3 layout, with no J4016xx group, and adds 81 more fields.
        strSql &= ",tb4.J401101 as tb4_J401101"
        strSql &= ",tb4.J401102 as tb4_J401102"
        strSql &= ",tb4.J401103 as tb4_J401103"
        strSql &= ",tb4.J401104 as tb4_J401104"
        strSql &= ",tb4.J401105 as tb4_J401105"
        strSql &= ",tb4.J401106 as tb4_J401106"
        strSql &= ",tb4.J401107 as tb4_J401107"
        strSql &= ",tb4.J401108 as tb4_J401108"
        strSql &= ",tb4.J401109 as tb4_J401109"
        strSql &= ",tb4.J401201 as tb4_J401201"
        strSql &= ",tb4.J401202 as tb4_J401202"
        strSql &= ",tb4.J401203 as tb4_J401203"
        strSql &= ",tb4.J401204 as tb4_J401204"
        strSql &= ",tb4.J401205 as tb4_J401205"
        strSql &= ",tb4.J401206 as tb4_J401206"
        strSql &= ",tb4.J401207 as tb4_J401207"
        strSql &= ",tb4.J401208 as tb4_J401208"
        strSql &= ",tb4.J401209 as tb4_J401209"
        strSql &= ",tb4.J401301 as tb4_J401301"
        strSql &= ",tb4.J401302 as tb4_J401302"
        strSql &= ",tb4.J401303 as tb4_J401303"
        strSql &= ",tb4.J401304 as tb4_J401304"
        strSql &= ",tb4.J401305 as tb4_J401305"
        strSql &= ",tb4.J401306 as tb4_J401306"
        strSql &= ",tb4.J401307 as tb4_J401307"
        strSql &= ",tb4.J401308 as tb4_J401308"
        strSql &= ",tb4.J401309 as tb4_J401309"

        strSql &= ",tb4.J401401 as tb4_J401401"
        strSql &= ",tb4.J401402 as tb4_J401402"
        strSql &= ",tb4.J401403 as tb4_J401403"
        strSql &= ",tb4.J401404 as tb4_J401404"
        strSql &= ",tb4.J401405 as tb4_J401405"
        strSql &= ",tb4.J401406 as tb4_J401406"
        strSql &= ",tb4.J401407 as tb4_J401407"
        strSql &= ",tb4.J401408 as tb4_J401408"
        strSql &= ",tb4.J401409 as tb4_J401409"

        strSql &= ",tb4.J401501 as tb4_J401501"
        strSql &= ",tb4.J401502 as tb4_J401502"
        strSql &= ",tb4.J401503 as tb4_J401503"
        strSql &= ",tb4.J401504 as tb4_J401504"
        strSql &= ",tb4.J401505 as tb4_J401505"
        strSql &= ",tb4.J401506 as tb4_J401506"
        strSql &= ",tb4.J401507 as tb4_J401507"
        strSql &= ",tb4.J401508 as tb4_J401508"
        strSql &= ",tb4.J401509 as tb4_J401509"

        strSql &= ",tb4.J401701 as tb4_J401701"
        strSql &= ",tb4.J401702 as tb4_J401702"
        strSql &= ",tb4.J401703 as tb4_J401703"
        strSql &= ",tb4.J401704 as tb4_J401704"
        strSql &= ",tb4.J401705 as tb4_J401705"
        strSql &= ",tb4.J401706 as tb4_J401706"
        strSql &= ",tb4.J401707 as tb4_J401707"
        strSql &= ",tb4.J401708 as tb4_J401708"
        strSql &= ",tb4.J401709 as tb4_J401709"
        strSql &= ",tb4.J401801 as tb4_J401801"
        strSql &= ",tb4.J401802 as tb4_J401802"
        strSql &= ",tb4.J401803 as tb4_J401803"
        strSql &= ",tb4.J401804 as tb4_J401804"
        strSql &= ",tb4.J401805 as tb4_J401805"
        strSql &= ",tb4.J401806 as tb4_J401806"
        strSql &= ",tb4.J401807 as tb4_J401807"
        strSql &= ",tb4.J401808 as tb4_J401808"
        strSql &= ",tb4.J401809 as tb4_J401809"

        strSql &= ",tb4.J401001 as tb4_J401001"
        strSql &= ",tb4.J401002 as tb4_J401002"
        strSql &= ",tb4.J401003 as tb4_J401003"
        strSql &= ",tb4.J401004 as tb4_J401004"
        strSql &= ",tb4.J401005 as tb4_J401005"
        strSql &= ",tb4.J401006 as tb4_J401006"
        strSql &= ",tb4.J401007 as tb4_J401007"
        strSql &= ",tb4.J401008 as tb4_J401008"
        strSql &= ",tb4.J401009 as tb4_J401009"

        strSql &= ",tb4.J401901 as tb4_J401901"
        strSql &= ",tb4.J401902 as tb4_J401902"
        strSql &= ",tb4.J401903 as tb4_J401903"
        strSql &= ",tb4.J401904 as tb4_J401904"
        strSql &= ",tb4.J401905 as tb4_J401905"
        strSql &= ",tb4.J401906 as tb4_J401906"
        strSql &= ",tb4.J401907 as tb4_J401907"
        strSql &= ",tb4.J401908 as tb4_J401908"
        strSql &= ",tb4.J401909 as tb4_J401909"


        ' Each of these scalar subqueries reads one column of JISY08F42A for the current tb1 key.
        ' There is no row it yields NULL, and if several rows match one key the database raises an
        ' error. Their aliases carry no tbN_ prefix.
        strSql &= ",(select J1501 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J1501"

        strSql &= ",(select J1502 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J1502"

        strSql &= ",(select J1503 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J1503"

        strSql &= ",(select J1504 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J1504"

        strSql &= ",(select J1505 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J1505"

        strSql &= ",(select J1506 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J1506"

        ' The numbering skips J1507; the next block continues with J1508. Later groups also skip
        ' their 07 column, and J35/J45 skip 06 as well.
        strSql &= ",(select J1508 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J1508"

        strSql &= ",(select J1509 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J1509"

        strSql &= ",(select J3501 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J3501"

        strSql &= ",(select J3502 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J3502"

        strSql &= ",(select J3503 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J3503"

        strSql &= ",(select J3504 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J3504"

        strSql &= ",(select J3505 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J3505"

        strSql &= ",(select J3508 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J3508"

        strSql &= ",(select J3509 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J3509"

        ' J0151 is the single column read from outside the J15/J25/J35/J45 groups. In all, 31
        ' subquery columns come from JISY08F42A.
        strSql &= ",(select J0151 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J0151"

        strSql &= ",(select J2501 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J2501"

        strSql &= ",(select J2502 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J2502"

        strSql &= ",(select J2503 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J2503"

        strSql &= ",(select J2504 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J2504"

        strSql &= ",(select J2505 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J2505"

        strSql &= ",(select J2506 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J2506"

        strSql &= ",(select J2508 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J2508"

        strSql &= ",(select J2509 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J2509"

        strSql &= ",(select J4501 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J4501"

        strSql &= ",(select J4502 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J4502"

        strSql &= ",(select J4503 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J4503"

        strSql &= ",(select J4504 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J4504"

        strSql &= ",(select J4505 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J4505"

        strSql &= ",(select J4508 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J4508"

        strSql &= ",(select J4509 from JISY08F42A where " &
            " NENDO=tb1.NENDO " &
            " and " &
            " TCD=tb1.TCD " &
            " and " &
            " HCD=tb1.HCD" &
            ") as J4509"


        ' hm1 and tm1 both have a TNM column. The distinct aliases keep both values in the result,
        ' not just one.
        strSql &= ", hm1.TNM as hm1_TNM"            '都道府県名
        strSql &= ", hm1.HNM as hm1_HNM"            '保険者名

        strSql &= ", tm1.TNM as tm1_TNM"            '都道府県名

        ' When oldhcd is positive it is shown in place of hcd; 'FM000' pads to three digits with
        ' no leading space. For example, oldhcd 12 gives "012", while oldhcd 0 with hcd 7 gives
        ' "007". A NULL oldhcd fails the > 0 test and falls back to hcd.
        strSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"            '保険者ｺｰﾄﾞ

        strSql &= ", jm1.印刷F as jm1_印刷F"            '印刷F
        strSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is formatted in the database as 24-hour HH:MI:SS text, so the report gets a
        ' ready-made string.
        strSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE–EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' stuki, in that order.
        strSql &= ", gm1.GENGO as gm1_GENGO"
        strSql &= ", gm1.SDATE as gm1_SDATE"

        strSql &= ", gm2.GENGO as gm2_GENGO"
        strSql &= ", gm2.SDATE as gm2_SDATE"

        strSql &= ", gm3.GENGO as gm3_GENGO"
        strSql &= ", gm3.SDATE as gm3_SDATE"

        ' stuki is worked out in VB and not in SQL, because the number of months to subtract
        ' depends on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        Dim stuki As DateTime
        ' And binds tighter than Or, so the test is (1 to 299) or 0 or 999. Matching values go
        ' back three months and all others back two. Example: gﾈﾝｹﾞﾂ 2019-06-01 gives 2019-03-01
        ' for HCD 5 and 2019-04-01 for HCD 300. IIf evaluates both DateAdd calls and returns
        ' Object, which is converted back to DateTime.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' The DateTime goes into a quoted literal through its default string conversion, so this
        ' column's text follows the server culture, not the yyyyMMdd form used in the GENGO joins.
        strSql &= ",'" & stuki & "' as stuki"

        ' All three joins are inner joins on NENDO, TCD and HCD. A key missing from any one of the
        ' four tables drops out of the report completely.
        strSql &= " from JISYFINP1 as tb1"
        strSql &= " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSql &= " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSql &= " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' The master joins are left joins, so a key with no master row still prints, just with
        ' NULL names.
        strSql &= " left join 保険者マスタ as hm1"
        strSql &= " on hm1.TCD = tb1.TCD and "
        strSql &= " hm1.HCD = tb1.HCD"


        strSql &= " left join 都道府県ﾏｽﾀ as tm1"
        strSql &= " on tm1.TCD = tb1.TCD"

        ' GROUP BY over every selected column gives distinct rows. The DIV='J' test sits in the ON
        ' clause, so tb1 rows without a matching status row are kept. If several distinct rows
        ' match one key, that tb1 row appears more than once.
        strSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1"
        strSql &= " on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The dates are written as eight-digit yyyyMMdd strings, so comparing them as text follows
        ' date order. A date in no range yields NULL GENGO columns; a date in two ranges doubles
        ' the rows.
        strSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with gﾈﾝﾄﾞ in its default DateTime string form, while TCD is inserted
        ' as a bare number with no quotes.
        strSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        ' Rows are sorted by the raw hcd column, not by the displayed hm1_hcd value.
        strSql &= " order by tb1.hcd"

        strSql &= ";"

        ' The caller gets the complete statement, ending in a semicolon, ready to pass to
        ' ExecuteSql3.
        Sql_Select_Set = strSql

    End Function

    ''' <summary>
    ''' JavaScriptのalertを呼び出す
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Builds a script block that the browser runs as soon as it parses the response, showing
        ' pMsg1 and pMsg2 on separate lines.
        Dim script As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks in each message, so
        ' an exception text cannot end the quoted literal. The VB "\n" is a plain backslash-n that
        ' JavaScript reads as a newline inside the string.
        script &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        script &= "</script>"
        ' The text goes into the response output, where it sits ahead of the page markup, which is
        ' rendered later.
        Response.Write(script)
    End Sub

End Class
