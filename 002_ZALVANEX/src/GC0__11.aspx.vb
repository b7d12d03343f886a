''' <summary>
''' Produces a PDF report for the month, TCD and HCD held in the session parameter structure.
''' Page_Load copies that structure into page fields first, because Sql_Select_Set reads those
''' fields to build one SELECT statement. The statement joins GETUC0 with GETUC02 through GETUC05
''' and several lookup tables, and runs through OdbcDbIf. Its first result table is bound to the
''' local report in ReportViewer1, rendered as PDF and written to the response before the request
''' ends. Errors other than the request-ending abort reach the browser as a script alert built by
''' JMsgBox.
''' </summary>
Public Class GC0印一11
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are filled from the session structure at the start of every Page_Load. A page
    ''' instance lives for a single request, so they hold values for the current request only.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' Used as the TCD filter in the WHERE clause, and formatted to at least two digits in gchkkey.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Used as the HCD filter, formatted to at least three digits in gchkkey, and also chooses
    ''' whether stuki lies three or two months back.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Supplies the TUKI filter, the date for the gm2 GENGO join and the base month from which
    ''' stuki is derived.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Supplies the date for the gm1 GENGO join and the base year for the eleven Wareki columns.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    ''' <summary>
    ''' Declared with upper bound 8, so it holds nine strings at indices 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String
    ''' <summary>
    ''' Supplies GetWareki, which Sql_Select_Set calls to produce the Wareki literal columns.
    ''' </summary>
    Private cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the object stored under the session key "Param". Its initial value
    ''' is used only if that assignment does not happen.
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' The whole flow runs on every load: read the session, build the SQL, query, bind the report,
    ''' render the PDF and end the response.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' セッションオブジェクト取得
        If Session.Item("Param") Is Nothing Then
            ' セッション情報切れによるタイムアウト
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The session item must be a ClsCommon.Param_Struct. This cast sits outside the Try,
            ' so a cast failure is not turned into an alert. When the item is missing,
            ' Response.Redirect ends the request before the lines below run.
            pm = CType(Session.Item("Param"), ClsCommon.Param_Struct)
        End If

        ' These copies must be made before Sql_Select_Set is called, because that function reads
        ' the page fields rather than pm.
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


        ' The key is the year of gﾈﾝﾄﾞ (four digits), then the year and month of gﾈﾝｹﾞﾂ (six
        ' digits), then the padded codes. For example, TCD 7, HCD 45 and gdiv 1 give "07", "045"
        ' and "01", for seventeen characters in all. The "d" formats pad but never truncate, so a
        ' TCD of 100 lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        ' Resolves the physical folder of the application root, with a trailing separator, so that
        ' the .rdlc file name can be appended directly below.
        Dim strPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        '２重帳票
        Dim db As New OdbcDbIf
        ' This empty DataSet is replaced by the one that ExecuteSql3 returns.
        Dim ds As New DataSet("DataSet1")
        ' Its Name must equal the dataset name declared inside the .rdlc. The report looks up its
        ' data by that name when it renders.
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource      '//2重帳票はIoDataを使う

        ' Holds the full SELECT text from Sql_Select_Set. All filter values are already inlined in
        ' it.
        Dim sql As String
        ' Receives the complete PDF as one byte array from LocalReport.Render.
        Dim bytData() As Byte

        ' 処理
        sql = Sql_Select_Set()

        ' Response.End inside this block raises ThreadAbortException as part of normal completion.
        ' The first Catch ignores it, and Finally still closes the connection on every path.
        Try

            ' DB接続
            db.Connect("kokuho", "kokuho", "kokuho")
            ' Only Tables(0) of the returned set is used below.
            ds = db.ExecuteSql3(sql)

            ' Reset returns the viewer to its defaults before the path and data source are set, so
            ' this request's report starts from a fresh definition with no earlier data sources.
            ReportViewer1.Reset()
            ' The report definition is read from the application root folder, so the .rdlc must be
            ' deployed beside the page at that path.
            ReportViewer1.LocalReport.ReportPath = strPath & "GC0印一11.rdlc"

            ' Matches the "DataSet1" name given to the DataSet above and the data source name the
            ' report expects.
            rds.Name = "DataSet1"
            ' The report fields bind to the column aliases built in Sql_Select_Set, such as
            ' tb1_NENDO or hm1_TNM. Renaming an alias there breaks the matching field in the
            ' report.
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' Renders every page at once into memory. Nothing is sent to the client until
            ' BinaryWrite runs.
            bytData = ReportViewer1.LocalReport.Render("PDF")
            ' Setting the content type before writing lets the browser treat the bytes as a PDF
            ' document rather than HTML.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytData)
            ' Ends the response so that the page's own markup is not appended after the PDF bytes.
            ' It does this by raising the abort exception that is caught below.
            Response.End()

            ' 後処理
            ds.Dispose()
            rds = Nothing

        Catch ex As Threading.ThreadAbortException
            '// ignore 
        Catch ex As Exception
            ' Writes an alert script into the response and leaves. The Finally block still
            ' disconnects, and the page then continues rendering as normal HTML.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' DB切断
            db.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the statement by appending to the function's own name, which serves as the return
    ''' value. The only inputs are page fields and cm, so Page_Load must have filled those fields
    ''' first.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        ' Each column is aliased with its table alias as a prefix, such as tb1_G0C003. This keeps
        ' names from the five joined tables distinct in the result DataTable.
        Sql_Select_Set = "select "

        '基本情報テーブル(GETUC0)
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"
        ' The tb1 columns come from GETUC0, the driving table whose TUKI, TCD and HCD are filtered
        ' in the WHERE clause.
        Sql_Select_Set = Sql_Select_Set & ",tb1.TUKI as tb1_TUKI"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C003 as tb1_G0C003"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C002 as tb1_G0C002"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C006 as tb1_G0C006"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C001 as tb1_G0C001"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C095 as tb1_G0C095"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C098 as tb1_G0C098"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C094 as tb1_G0C094"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C019 as tb1_G0C019"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C020 as tb1_G0C020"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C021 as tb1_G0C021"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C024 as tb1_G0C024"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C099 as tb1_G0C099"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C100 as tb1_G0C100"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C101 as tb1_G0C101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C104 as tb1_G0C104"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C075 as tb1_G0C075"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C076 as tb1_G0C076"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C077 as tb1_G0C077"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C078 as tb1_G0C078"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C079 as tb1_G0C079"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C080 as tb1_G0C080"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C081 as tb1_G0C081"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C082 as tb1_G0C082"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C083 as tb1_G0C083"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C087 as tb1_G0C087"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C088 as tb1_G0C088"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C089 as tb1_G0C089"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C107 as tb1_G0C107"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C108 as tb1_G0C108"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C109 as tb1_G0C109"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C110 as tb1_G0C110"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C111 as tb1_G0C111"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C112 as tb1_G0C112"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C181 as tb1_G0C181"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C182 as tb1_G0C182"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C183 as tb1_G0C183"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C186 as tb1_G0C186"

        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C031 as tb1_G0C031"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C032 as tb1_G0C032"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C033 as tb1_G0C033"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C034 as tb1_G0C034"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C035 as tb1_G0C035"

        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C043 as tb1_G0C043"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C044 as tb1_G0C044"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C045 as tb1_G0C045"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C046 as tb1_G0C046"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C047 as tb1_G0C047"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C064 as tb1_G0C064"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C105 as tb1_G0C105"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C066 as tb1_G0C066"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C068 as tb1_G0C068"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C106 as tb1_G0C106"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C071 as tb1_G0C071"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C073 as tb1_G0C073"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C144 as tb1_G0C144"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C145 as tb1_G0C145"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C146 as tb1_G0C146"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C150 as tb1_G0C150"

        '療養状況
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C189 as tb2_G0C189"
        ' The tb2 columns come from GETUC02, matched to tb1 on TCD, HCD and TUKI.
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C188 as tb2_G0C188"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C192 as tb2_G0C192"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C187 as tb2_G0C187"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C200 as tb2_G0C200"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C203 as tb2_G0C203"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C199 as tb2_G0C199"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C216 as tb2_G0C216"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C217 as tb2_G0C217"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C218 as tb2_G0C218"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C221 as tb2_G0C221"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C228 as tb2_G0C228"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C229 as tb2_G0C229"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C230 as tb2_G0C230"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C233 as tb2_G0C233"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C438 as tb2_G0C438"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C439 as tb2_G0C439"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C440 as tb2_G0C440"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C441 as tb2_G0C441"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C442 as tb2_G0C442"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C443 as tb2_G0C443"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C444 as tb2_G0C444"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C445 as tb2_G0C445"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C446 as tb2_G0C446"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C450 as tb2_G0C450"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C451 as tb2_G0C451"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C452 as tb2_G0C452"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C453 as tb2_G0C453"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C454 as tb2_G0C454"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C455 as tb2_G0C455"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C456 as tb2_G0C456"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C457 as tb2_G0C457"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C458 as tb2_G0C458"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C193 as tb2_G0C193"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C194 as tb2_G0C194"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C195 as tb2_G0C195"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C198 as tb2_G0C198"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C375 as tb2_G0C375"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C376 as tb2_G0C376"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C581 as tb2_G0C581"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C377 as tb2_G0C377"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C378 as tb2_G0C378"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C582 as tb2_G0C582"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C583 as tb2_G0C583"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C391 as tb2_G0C391"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C392 as tb2_G0C392"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C584 as tb2_G0C584"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C393 as tb2_G0C393"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C394 as tb2_G0C394"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C585 as tb2_G0C585"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C586 as tb2_G0C586"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C222 as tb2_G0C222"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C223 as tb2_G0C223"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C224 as tb2_G0C224"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C227 as tb2_G0C227"

        '療養状況延日数
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C243 as tb3_G0C243"
        ' The tb3 columns come from GETUC03 under the same three-column match.
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C242 as tb3_G0C242"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C246 as tb3_G0C246"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C241 as tb3_G0C241"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C254 as tb3_G0C254"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C257 as tb3_G0C257"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C253 as tb3_G0C253"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C270 as tb3_G0C270"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C271 as tb3_G0C271"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C272 as tb3_G0C272"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C275 as tb3_G0C275"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C282 as tb3_G0C282"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C283 as tb3_G0C283"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C284 as tb3_G0C284"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C287 as tb3_G0C287"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C462 as tb3_G0C462"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C463 as tb3_G0C463"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C464 as tb3_G0C464"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C465 as tb3_G0C465"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C466 as tb3_G0C466"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C467 as tb3_G0C467"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C468 as tb3_G0C468"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C469 as tb3_G0C469"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C470 as tb3_G0C470"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C474 as tb3_G0C474"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C475 as tb3_G0C475"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C476 as tb3_G0C476"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C477 as tb3_G0C477"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C478 as tb3_G0C478"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C479 as tb3_G0C479"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C480 as tb3_G0C480"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C481 as tb3_G0C481"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C482 as tb3_G0C482"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C247 as tb3_G0C247"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C248 as tb3_G0C248"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C249 as tb3_G0C249"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C252 as tb3_G0C252"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C399 as tb3_G0C399"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C400 as tb3_G0C400"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C587 as tb3_G0C587"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C401 as tb3_G0C401"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C402 as tb3_G0C402"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C588 as tb3_G0C588"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C589 as tb3_G0C589"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C415 as tb3_G0C415"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C416 as tb3_G0C416"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C590 as tb3_G0C590"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C417 as tb3_G0C417"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C418 as tb3_G0C418"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C591 as tb3_G0C591"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C592 as tb3_G0C592"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C276 as tb3_G0C276"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C277 as tb3_G0C277"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C278 as tb3_G0C278"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C281 as tb3_G0C281"

        '委託費
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C297 as tb4_G0C297"
        ' The tb4 columns come from GETUC04 under the same three-column match.
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C296 as tb4_G0C296"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C300 as tb4_G0C300"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C295 as tb4_G0C295"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C308 as tb4_G0C308"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C311 as tb4_G0C311"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C307 as tb4_G0C307"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C324 as tb4_G0C324"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C325 as tb4_G0C325"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C326 as tb4_G0C326"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C329 as tb4_G0C329"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C336 as tb4_G0C336"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C337 as tb4_G0C337"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C338 as tb4_G0C338"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C341 as tb4_G0C341"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C486 as tb4_G0C486"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C487 as tb4_G0C487"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C488 as tb4_G0C488"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C489 as tb4_G0C489"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C490 as tb4_G0C490"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C491 as tb4_G0C491"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C492 as tb4_G0C492"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C493 as tb4_G0C493"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C494 as tb4_G0C494"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C498 as tb4_G0C498"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C499 as tb4_G0C499"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C500 as tb4_G0C500"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C501 as tb4_G0C501"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C502 as tb4_G0C502"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C503 as tb4_G0C503"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C504 as tb4_G0C504"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C505 as tb4_G0C505"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C506 as tb4_G0C506"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C301 as tb4_G0C301"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C302 as tb4_G0C302"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C303 as tb4_G0C303"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C306 as tb4_G0C306"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C420 as tb4_G0C420"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C421 as tb4_G0C421"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C422 as tb4_G0C422"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C423 as tb4_G0C423"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C424 as tb4_G0C424"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C593 as tb4_G0C593"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C594 as tb4_G0C594"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C432 as tb4_G0C432"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C433 as tb4_G0C433"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C434 as tb4_G0C434"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C435 as tb4_G0C435"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C436 as tb4_G0C436"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C595 as tb4_G0C595"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C596 as tb4_G0C596"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C330 as tb4_G0C330"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C331 as tb4_G0C331"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C332 as tb4_G0C332"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C335 as tb4_G0C335"

        '往診
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C559 as tb5_G0C559"
        ' The tb5 columns come from GETUC05 under the same three-column match.
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C560 as tb5_G0C560"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C562 as tb5_G0C562"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C563 as tb5_G0C563"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C561 as tb5_G0C561"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C564 as tb5_G0C564"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C599 as tb5_G0C599"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C600 as tb5_G0C600"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C601 as tb5_G0C601"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C602 as tb5_G0C602"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C597 as tb5_G0C597"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C598 as tb5_G0C598"

        '年号名称
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1 through Wareki5 use gﾈﾝﾄﾞ shifted forward by one to five years through DateAdd
        ' with the "yyyy" interval.
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' Wareki01 through Wareki05 mirror the block above with negative offsets, one to five
        ' years before gﾈﾝﾄﾞ.
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        '付加情報
        Sql_Select_Set = Sql_Select_Set & ", hm1.TNM as hm1_TNM"
        Sql_Select_Set = Sql_Select_Set & ", hm1.HNM as hm1_HNM"
        Sql_Select_Set = Sql_Select_Set & ", tm1.TNM as tm1_TNM"
        ' The old code is preferred when it is greater than zero. A NULL or zero oldhcd falls
        ' through to hcd. 'FM000' pads to three digits with no leading blank, so 7 becomes "007".
        Sql_Select_Set = Sql_Select_Set & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The gm1, gm2 and gm3 columns come from the GENGO rows whose SDATE to EDATE range covers
        ' gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki respectively. A NULL appears when no row covers the date.
        Sql_Select_Set = Sql_Select_Set & ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm3.SDATE as gm3_SDATE"
        ' HCD values from 1 to 299, 0 or 999 give gﾈﾝｹﾞﾂ minus three months, and every other value
        ' gives minus two. For example, HCD 150 goes back three months, while HCD 300 goes back
        ' two. IIf evaluates both DateAdd calls and returns Object, which is converted to Date
        ' here.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is inserted through the implicit Date-to-String conversion, so the literal follows
        ' the current culture's date format rather than a fixed pattern.
        Sql_Select_Set = Sql_Select_Set & ",'" & stuki & "' as stuki"

        'ﾃｰﾌﾞﾙ Join
        Sql_Select_Set = Sql_Select_Set & " from GETUC0 as tb1"
        ' The four inner joins require GETUC02 through GETUC05 all to hold a row with the same
        ' TCD, HCD and TUKI. If any one is missing, the GETUC0 row drops out of the result
        ' entirely.
        Sql_Select_Set = Sql_Select_Set & " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        Sql_Select_Set = Sql_Select_Set & " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        Sql_Select_Set = Sql_Select_Set & " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        Sql_Select_Set = Sql_Select_Set & " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"
        ' The left joins keep the tb1 row even when no lookup row matches. The hm1 and tm1 columns
        ' then come back NULL.
        Sql_Select_Set = Sql_Select_Set & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' The tm1 lookup matches on TCD alone, so more than one row with the same TCD would repeat
        ' each result row.
        Sql_Select_Set = Sql_Select_Set & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GENGO joins do not refer to tb1. Each one attaches every GENGO row whose range
        ' covers the given date, compared against yyyyMMdd text, so overlapping ranges multiply
        ' the result rows.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' gm10 and gm11 use the same gﾈﾝﾄﾞ condition as gm1, so they match the same GENGO rows.
        ' Any row count above one multiplies the result again.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm10 on gm10.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm10.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm11 on gm11.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm11.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '月（tuki）
        Sql_Select_Set = Sql_Select_Set & "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'" & _
        " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
        "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        'ORDER BY
        Sql_Select_Set = Sql_Select_Set & " ORDER BY tb1.hcd "

        'End of SQL 
        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

#Region " JMsgBox "

    ''' <summary>
    ''' Emits an inline alert script straight into the response stream. Both arguments appear in the
    ''' alert, separated by a line break.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim jscript As String
        jscript = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and control characters, so text such
        ' as an exception message cannot end the single-quoted literal early. The "\n" written
        ' between the two parts is a JavaScript escape that the alert shows as a new line.
        jscript = jscript & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        jscript = jscript & "</script>"
        ' Response.Write places the script ahead of the page markup that the normal render writes
        ' afterwards.
        Response.Write(jscript)
    End Sub

#End Region

End Class
