' Builds a PDF report for one fiscal year and one prefecture and sends it as the whole HTTP
' response. Page_Load copies the login context from the session into page fields, then asks
' Sql_Select_Set for a query that joins four result tables with insurer, prefecture, status and
' era tables. It runs that query over ODBC, binds the first result table to a local RDLC report
' and renders the report to PDF bytes. Sql_Select_Set reads the fields that Page_Load fills, so it
' must be called after they are copied. If anything fails other than the thread abort that
' Response.End raises, JMsgBox writes a JavaScript alert in place of the PDF, and the Finally
' block disconnects either way.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

''' <summary>
''' The page has no event handlers other than Load, so every request, postback or not, runs the full
''' query and render.
''' </summary>
Public Class J07021FZ印
    Inherits System.Web.UI.Page

    Dim guserid As String                   'ﾕｰｻﾞｰID
    ''' <summary>
    ''' Prefecture number taken from the session; it is the only filter on tb1.TCD and also supplies
    ''' two zero-padded digits of gchkkey.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Used by Sql_Select_Set only to pick the month offset for dtw; the query does not filter on
    ''' it, so all insurers of the prefecture are listed whatever its value.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer            '01～47番:一般保険者 80番～167番:国保組合
    '                                       '50番:一般緊急暫定 60番～62番:健保緊急暫定
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Its year is the first four characters of gchkkey; the full date selects era gm1 and, turned
    ''' into text, is compared with tb1.NENDO.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date                       'NENDOPRM.ﾈﾝﾄﾞ_PRM
    ''' <summary>
    ''' Read only when building gchkkey, where it is padded to two digits.
    ''' </summary>
    Dim gdiv As Integer
    Dim gmenu As String

    Dim gikbn1 As Integer                   '一般共通ｸﾞﾙｰﾌﾟﾏｽﾀ.ｸﾞﾙｰﾌﾟ区分
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String                    '一般共通ｸﾞﾙｰﾌﾟﾏｽﾀ.選択区分
    Dim gskbn2 As String
    Dim gskbn3 As String

    ''' <summary>
    ''' Fixed-width key: four-digit year of gﾈﾝﾄﾞ, yyyyMM of gﾈﾝｹﾞﾂ, two-digit prefecture,
    ''' three-digit insurer and two-digit division, in that order.
    ''' </summary>
    Dim gchkkey As String
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon                         '共通ｸﾗｽ
    ''' <summary>
    ''' Stays Nothing until Page_Load reads it from the session.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = Nothing      '共通領域

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'ｾｯｼｮﾝ無しならばﾛｸﾞｲﾝ画面に移動
        If Session("Param") Is Nothing Then
            ' Response.Redirect with a single argument ends the response by aborting the thread,
            ' so nothing below runs without a session; this call sits outside the Try, so that
            ' abort is not caught here.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' DirectCast throws InvalidCastException if something other than a Param_Struct was
            ' stored under "Param".
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If

        '共通領域をﾛｰｶﾙｴﾘｱへUSERIDﾌｨｰﾙﾄﾞ設定
        guserid = pm.guserid                            'ﾕｰｻﾞｰID
        ' Each session value is copied into a page field because Sql_Select_Set and the check key
        ' below read the fields, not pm.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                         '01～47番:一般保険者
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
        ' Example: gﾈﾝﾄﾞ in 2020, gﾈﾝｹﾞﾂ of May 2021, prefecture 13, insurer 5 and division 1 give
        ' "2020" & "202105" & "13" & "005" & "01" = "20202021051300501". A value too large for its
        ' width, such as insurer 1000, adds digits and shifts every later part.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' MapPath of the application path plus "/" gives the physical root folder of the
        ' application, which is where the .rdlc file is looked for; the trailing separator lets
        ' the file name be appended directly.
        Dim midReportFolder As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' ODBC接続用のクラスのインスタンスを生成します。
        Dim db As New OdbcDbIf

        ' ODBCから取得したデータを格納するためのデータセットを生成します。
        Dim dsRepo As New DataSet("DataSet1")

        ' Pairs a dataset name with the data table that the local report reads.
        Dim mydsc As New ReportDataSource

        ' SQL文を設定します。
        Dim Sql As String = Sql_Select_Set()

        ' The database call, the report setup and the response writing all sit in one Try, so the
        ' Finally below closes the connection whether rendering succeeds or fails.
        Try
            ' ODBCへの接続を開始します。
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' 生成したODBC接続クラスを使用してODBCからデータを取得します。
            dsRepo = db.ExecuteSql3(Sql, -1)

            ' レポートビューアーのインスタンスをリセットします。
            ReportViewer1.Reset()
            ' RDLCファイルの場所を指定します。
            ReportViewer1.LocalReport.ReportPath = midReportFolder + "J07021FZ印.rdlc"

            ' データセットに名前を設定する必要があります。
            mydsc.Name = "DataSet1"
            ' データセットに'値'を設定します。
            mydsc.Value = dsRepo.Tables(0)
            ' The Name must match the dataset name declared inside J07021FZ印.rdlc or the report
            ' cannot find its data. Tables(0) is the query's only result table; when no rows
            ' match, the report still renders, just with no data rows.
            ReportViewer1.LocalReport.DataSources.Add(mydsc)

            ' Actions to do at Report load (export to PDF example)
            With ReportViewer1.LocalReport

                ' 出力ファイル形式
                Dim OutputFileFormat As String = "PDF"

                ' Variables
                Dim Bytes() As Byte
                ' Render fills these ByRef outputs; only the returned byte array is used
                ' afterwards.
                Dim MimeType As String = Nothing
                Dim Encoding As String = Nothing
                Dim Extension As String = Nothing
                Dim Streams() As String = Nothing
                Dim Warnings() As Warning = Nothing

                ' Setup the report viewer object and get the array of bytes
                Bytes = .Render(OutputFileFormat, Nothing, MimeType, Encoding, Extension, Streams, Warnings)
                ' The content type and the raw bytes make the browser treat the response as a PDF;
                ' no file name or disposition header is sent.
                Response.ContentType = "Application/pdf"
                Response.BinaryWrite(Bytes)
                ' Response.End stops page processing so that none of the page's own HTML is
                ' appended to the PDF. It does this by raising ThreadAbortException, which the
                ' empty Catch below receives; the runtime raises it again after that Catch, and
                ' Finally still runs.
                Response.End()

            End With

            dsRepo.Dispose()
            mydsc = Nothing

        Catch ex As System.Threading.ThreadAbortException

        Catch ex As Exception
            ' The alert shows the method name and the exception message. Since the thread is not
            ' aborted here, the page goes on with its normal lifecycle and the browser gets the
            ' page's HTML with this script in front of it instead of a PDF.
            JMsgBox("Page_Load", ex.Message)
            ' Leaving from inside a Catch still runs the Finally block before the method returns.
            Exit Sub

        Finally
            ' Called on every path out of the Try, including when Connect itself threw before a
            ' connection was open.
            db.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT statement as text, built only from page fields, so it is valid only after
    ''' Page_Load has copied the session values. The query yields one row for each tb1 key (NENDO,
    ''' TCD, HCD) of the selected year and prefecture that also exists in JISYFINP2 to JISYFINP4.
    ''' Joins that match more than once can repeat a row.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim pSql As String = ""

        pSql = "select "

        ' NENDO, TCD and HCD are the key shared by all four JISYFINP tables and by the subqueries
        ' and joins further down.
        pSql += " tb1.TCD as tb1_TCD"
        pSql += ",tb1.HCD as tb1_HCD"
        pSql += ",tb1.NENDO as tb1_NENDO"

        ' Each table contributes blocks of fifteen columns, suffixes 01 to 15. In tb1 the blocks
        ' run J1011xx to J1018xx, then J1010xx, then J1019xx. Every column gets an alias made of
        ' its table prefix and name, such as tb1_J101101; these aliases are the field names the
        ' report reads, so renaming one needs the same change in the RDLC.
        pSql += ",tb1.J101101 as tb1_J101101"
        pSql += ",tb1.J101102 as tb1_J101102"
        pSql += ",tb1.J101103 as tb1_J101103"
        pSql += ",tb1.J101104 as tb1_J101104"
        pSql += ",tb1.J101105 as tb1_J101105"
        pSql += ",tb1.J101106 as tb1_J101106"
        pSql += ",tb1.J101107 as tb1_J101107"
        pSql += ",tb1.J101108 as tb1_J101108"
        pSql += ",tb1.J101109 as tb1_J101109"
        pSql += ",tb1.J101110 as tb1_J101110"
        pSql += ",tb1.J101111 as tb1_J101111"
        pSql += ",tb1.J101112 as tb1_J101112"
        pSql += ",tb1.J101113 as tb1_J101113"
        pSql += ",tb1.J101114 as tb1_J101114"
        pSql += ",tb1.J101115 as tb1_J101115"

        pSql += ",tb1.J101201 as tb1_J101201"
        pSql += ",tb1.J101202 as tb1_J101202"
        pSql += ",tb1.J101203 as tb1_J101203"
        pSql += ",tb1.J101204 as tb1_J101204"
        pSql += ",tb1.J101205 as tb1_J101205"
        pSql += ",tb1.J101206 as tb1_J101206"
        pSql += ",tb1.J101207 as tb1_J101207"
        pSql += ",tb1.J101208 as tb1_J101208"
        pSql += ",tb1.J101209 as tb1_J101209"
        pSql += ",tb1.J101210 as tb1_J101210"
        pSql += ",tb1.J101211 as tb1_J101211"
        pSql += ",tb1.J101212 as tb1_J101212"
        pSql += ",tb1.J101213 as tb1_J101213"
        pSql += ",tb1.J101214 as tb1_J101214"
        pSql += ",tb1.J101215 as tb1_J101215"

        pSql += ",tb1.J101301 as tb1_J101301"
        pSql += ",tb1.J101302 as tb1_J101302"
        pSql += ",tb1.J101303 as tb1_J101303"
        pSql += ",tb1.J101304 as tb1_J101304"
        pSql += ",tb1.J101305 as tb1_J101305"
        pSql += ",tb1.J101306 as tb1_J101306"
        pSql += ",tb1.J101307 as tb1_J101307"
        pSql += ",tb1.J101308 as tb1_J101308"
        pSql += ",tb1.J101309 as tb1_J101309"
        pSql += ",tb1.J101310 as tb1_J101310"
        pSql += ",tb1.J101311 as tb1_J101311"
        pSql += ",tb1.J101312 as tb1_J101312"
        pSql += ",tb1.J101313 as tb1_J101313"
        pSql += ",tb1.J101314 as tb1_J101314"
        pSql += ",tb1.J101315 as tb1_J101315"

        pSql += ",tb1.J101401 as tb1_J101401"
        pSql += ",tb1.J101402 as tb1_J101402"
        pSql += ",tb1.J101403 as tb1_J101403"
        pSql += ",tb1.J101404 as tb1_J101404"
        pSql += ",tb1.J101405 as tb1_J101405"
        pSql += ",tb1.J101406 as tb1_J101406"
        pSql += ",tb1.J101407 as tb1_J101407"
        pSql += ",tb1.J101408 as tb1_J101408"
        pSql += ",tb1.J101409 as tb1_J101409"
        pSql += ",tb1.J101410 as tb1_J101410"
        pSql += ",tb1.J101411 as tb1_J101411"
        pSql += ",tb1.J101412 as tb1_J101412"
        pSql += ",tb1.J101413 as tb1_J101413"
        pSql += ",tb1.J101414 as tb1_J101414"
        pSql += ",tb1.J101415 as tb1_J101415"

        pSql += ",tb1.J101501 as tb1_J101501"
        pSql += ",tb1.J101502 as tb1_J101502"
        pSql += ",tb1.J101503 as tb1_J101503"
        pSql += ",tb1.J101504 as tb1_J101504"
        pSql += ",tb1.J101505 as tb1_J101505"
        pSql += ",tb1.J101506 as tb1_J101506"
        pSql += ",tb1.J101507 as tb1_J101507"
        pSql += ",tb1.J101508 as tb1_J101508"
        pSql += ",tb1.J101509 as tb1_J101509"
        pSql += ",tb1.J101510 as tb1_J101510"
        pSql += ",tb1.J101511 as tb1_J101511"
        pSql += ",tb1.J101512 as tb1_J101512"
        pSql += ",tb1.J101513 as tb1_J101513"
        pSql += ",tb1.J101514 as tb1_J101514"
        pSql += ",tb1.J101515 as tb1_J101515"

        pSql += ",tb1.J101601 as tb1_J101601"
        pSql += ",tb1.J101602 as tb1_J101602"
        pSql += ",tb1.J101603 as tb1_J101603"
        pSql += ",tb1.J101604 as tb1_J101604"
        pSql += ",tb1.J101605 as tb1_J101605"
        pSql += ",tb1.J101606 as tb1_J101606"
        pSql += ",tb1.J101607 as tb1_J101607"
        pSql += ",tb1.J101608 as tb1_J101608"
        pSql += ",tb1.J101609 as tb1_J101609"
        pSql += ",tb1.J101610 as tb1_J101610"
        pSql += ",tb1.J101611 as tb1_J101611"
        pSql += ",tb1.J101612 as tb1_J101612"
        pSql += ",tb1.J101613 as tb1_J101613"
        pSql += ",tb1.J101614 as tb1_J101614"
        pSql += ",tb1.J101615 as tb1_J101615"

        pSql += ",tb1.J101701 as tb1_J101701"
        pSql += ",tb1.J101702 as tb1_J101702"
        pSql += ",tb1.J101703 as tb1_J101703"
        pSql += ",tb1.J101704 as tb1_J101704"
        pSql += ",tb1.J101705 as tb1_J101705"
        pSql += ",tb1.J101706 as tb1_J101706"
        pSql += ",tb1.J101707 as tb1_J101707"
        pSql += ",tb1.J101708 as tb1_J101708"
        pSql += ",tb1.J101709 as tb1_J101709"
        pSql += ",tb1.J101710 as tb1_J101710"
        pSql += ",tb1.J101711 as tb1_J101711"
        pSql += ",tb1.J101712 as tb1_J101712"
        pSql += ",tb1.J101713 as tb1_J101713"
        pSql += ",tb1.J101714 as tb1_J101714"
        pSql += ",tb1.J101715 as tb1_J101715"

        pSql += ",tb1.J101801 as tb1_J101801"
        pSql += ",tb1.J101802 as tb1_J101802"
        pSql += ",tb1.J101803 as tb1_J101803"
        pSql += ",tb1.J101804 as tb1_J101804"
        pSql += ",tb1.J101805 as tb1_J101805"
        pSql += ",tb1.J101806 as tb1_J101806"
        pSql += ",tb1.J101807 as tb1_J101807"
        pSql += ",tb1.J101808 as tb1_J101808"
        pSql += ",tb1.J101809 as tb1_J101809"
        pSql += ",tb1.J101810 as tb1_J101810"
        pSql += ",tb1.J101811 as tb1_J101811"
        pSql += ",tb1.J101812 as tb1_J101812"
        pSql += ",tb1.J101813 as tb1_J101813"
        pSql += ",tb1.J101814 as tb1_J101814"
        pSql += ",tb1.J101815 as tb1_J101815"

        pSql += ",tb1.J101001 as tb1_J101001"
        pSql += ",tb1.J101002 as tb1_J101002"
        pSql += ",tb1.J101003 as tb1_J101003"
        pSql += ",tb1.J101004 as tb1_J101004"
        pSql += ",tb1.J101005 as tb1_J101005"
        pSql += ",tb1.J101006 as tb1_J101006"
        pSql += ",tb1.J101007 as tb1_J101007"
        pSql += ",tb1.J101008 as tb1_J101008"
        pSql += ",tb1.J101009 as tb1_J101009"
        pSql += ",tb1.J101010 as tb1_J101010"
        pSql += ",tb1.J101011 as tb1_J101011"
        pSql += ",tb1.J101012 as tb1_J101012"
        pSql += ",tb1.J101013 as tb1_J101013"
        pSql += ",tb1.J101014 as tb1_J101014"
        pSql += ",tb1.J101015 as tb1_J101015"

        pSql += ",tb1.J101901 as tb1_J101901"
        pSql += ",tb1.J101902 as tb1_J101902"
        pSql += ",tb1.J101903 as tb1_J101903"
        pSql += ",tb1.J101904 as tb1_J101904"
        pSql += ",tb1.J101905 as tb1_J101905"
        pSql += ",tb1.J101906 as tb1_J101906"
        pSql += ",tb1.J101907 as tb1_J101907"
        pSql += ",tb1.J101908 as tb1_J101908"
        pSql += ",tb1.J101909 as tb1_J101909"
        pSql += ",tb1.J101910 as tb1_J101910"
        pSql += ",tb1.J101911 as tb1_J101911"
        pSql += ",tb1.J101912 as tb1_J101912"
        pSql += ",tb1.J101913 as tb1_J101913"
        pSql += ",tb1.J101914 as tb1_J101914"
        pSql += ",tb1.J101915 as tb1_J101915"

        ' Same layout as tb1: blocks J2011xx to J2018xx, then J2010xx and J2019xx, each aliased
        ' with the tb2_ prefix.
        pSql += ",tb2.J201101 as tb2_J201101"
        pSql += ",tb2.J201102 as tb2_J201102"
        pSql += ",tb2.J201103 as tb2_J201103"
        pSql += ",tb2.J201104 as tb2_J201104"
        pSql += ",tb2.J201105 as tb2_J201105"
        pSql += ",tb2.J201106 as tb2_J201106"
        pSql += ",tb2.J201107 as tb2_J201107"
        pSql += ",tb2.J201108 as tb2_J201108"
        pSql += ",tb2.J201109 as tb2_J201109"
        pSql += ",tb2.J201110 as tb2_J201110"
        pSql += ",tb2.J201111 as tb2_J201111"
        pSql += ",tb2.J201112 as tb2_J201112"
        pSql += ",tb2.J201113 as tb2_J201113"
        pSql += ",tb2.J201114 as tb2_J201114"
        pSql += ",tb2.J201115 as tb2_J201115"

        pSql += ",tb2.J201201 as tb2_J201201"
        pSql += ",tb2.J201202 as tb2_J201202"
        pSql += ",tb2.J201203 as tb2_J201203"
        pSql += ",tb2.J201204 as tb2_J201204"
        pSql += ",tb2.J201205 as tb2_J201205"
        pSql += ",tb2.J201206 as tb2_J201206"
        pSql += ",tb2.J201207 as tb2_J201207"
        pSql += ",tb2.J201208 as tb2_J201208"
        pSql += ",tb2.J201209 as tb2_J201209"
        pSql += ",tb2.J201210 as tb2_J201210"
        pSql += ",tb2.J201211 as tb2_J201211"
        pSql += ",tb2.J201212 as tb2_J201212"
        pSql += ",tb2.J201213 as tb2_J201213"
        pSql += ",tb2.J201214 as tb2_J201214"
        pSql += ",tb2.J201215 as tb2_J201215"

        pSql += ",tb2.J201301 as tb2_J201301"
        pSql += ",tb2.J201302 as tb2_J201302"
        pSql += ",tb2.J201303 as tb2_J201303"
        pSql += ",tb2.J201304 as tb2_J201304"
        pSql += ",tb2.J201305 as tb2_J201305"
        pSql += ",tb2.J201306 as tb2_J201306"
        pSql += ",tb2.J201307 as tb2_J201307"
        pSql += ",tb2.J201308 as tb2_J201308"
        pSql += ",tb2.J201309 as tb2_J201309"
        pSql += ",tb2.J201310 as tb2_J201310"
        pSql += ",tb2.J201311 as tb2_J201311"
        pSql += ",tb2.J201312 as tb2_J201312"
        pSql += ",tb2.J201313 as tb2_J201313"
        pSql += ",tb2.J201314 as tb2_J201314"
        pSql += ",tb2.J201315 as tb2_J201315"

        pSql += ",tb2.J201401 as tb2_J201401"
        pSql += ",tb2.J201402 as tb2_J201402"
        pSql += ",tb2.J201403 as tb2_J201403"
        pSql += ",tb2.J201404 as tb2_J201404"
        pSql += ",tb2.J201405 as tb2_J201405"
        pSql += ",tb2.J201406 as tb2_J201406"
        pSql += ",tb2.J201407 as tb2_J201407"
        pSql += ",tb2.J201408 as tb2_J201408"
        pSql += ",tb2.J201409 as tb2_J201409"
        pSql += ",tb2.J201410 as tb2_J201410"
        pSql += ",tb2.J201411 as tb2_J201411"
        pSql += ",tb2.J201412 as tb2_J201412"
        pSql += ",tb2.J201413 as tb2_J201413"
        pSql += ",tb2.J201414 as tb2_J201414"
        pSql += ",tb2.J201415 as tb2_J201415"

        pSql += ",tb2.J201501 as tb2_J201501"
        pSql += ",tb2.J201502 as tb2_J201502"
        pSql += ",tb2.J201503 as tb2_J201503"
        pSql += ",tb2.J201504 as tb2_J201504"
        pSql += ",tb2.J201505 as tb2_J201505"
        pSql += ",tb2.J201506 as tb2_J201506"
        pSql += ",tb2.J201507 as tb2_J201507"
        pSql += ",tb2.J201508 as tb2_J201508"
        pSql += ",tb2.J201509 as tb2_J201509"
        pSql += ",tb2.J201510 as tb2_J201510"
        pSql += ",tb2.J201511 as tb2_J201511"
        pSql += ",tb2.J201512 as tb2_J201512"
        pSql += ",tb2.J201513 as tb2_J201513"
        pSql += ",tb2.J201514 as tb2_J201514"
        pSql += ",tb2.J201515 as tb2_J201515"

        pSql += ",tb2.J201601 as tb2_J201601"
        pSql += ",tb2.J201602 as tb2_J201602"
        pSql += ",tb2.J201603 as tb2_J201603"
        pSql += ",tb2.J201604 as tb2_J201604"
        pSql += ",tb2.J201605 as tb2_J201605"
        pSql += ",tb2.J201606 as tb2_J201606"
        pSql += ",tb2.J201607 as tb2_J201607"
        pSql += ",tb2.J201608 as tb2_J201608"
        pSql += ",tb2.J201609 as tb2_J201609"
        pSql += ",tb2.J201610 as tb2_J201610"
        pSql += ",tb2.J201611 as tb2_J201611"
        pSql += ",tb2.J201612 as tb2_J201612"
        pSql += ",tb2.J201613 as tb2_J201613"
        pSql += ",tb2.J201614 as tb2_J201614"
        pSql += ",tb2.J201615 as tb2_J201615"

        pSql += ",tb2.J201701 as tb2_J201701"
        pSql += ",tb2.J201702 as tb2_J201702"
        pSql += ",tb2.J201703 as tb2_J201703"
        pSql += ",tb2.J201704 as tb2_J201704"
        pSql += ",tb2.J201705 as tb2_J201705"
        pSql += ",tb2.J201706 as tb2_J201706"
        pSql += ",tb2.J201707 as tb2_J201707"
        pSql += ",tb2.J201708 as tb2_J201708"
        pSql += ",tb2.J201709 as tb2_J201709"
        pSql += ",tb2.J201710 as tb2_J201710"
        pSql += ",tb2.J201711 as tb2_J201711"
        pSql += ",tb2.J201712 as tb2_J201712"
        pSql += ",tb2.J201713 as tb2_J201713"
        pSql += ",tb2.J201714 as tb2_J201714"
        pSql += ",tb2.J201715 as tb2_J201715"

        pSql += ",tb2.J201801 as tb2_J201801"
        pSql += ",tb2.J201802 as tb2_J201802"
        pSql += ",tb2.J201803 as tb2_J201803"
        pSql += ",tb2.J201804 as tb2_J201804"
        pSql += ",tb2.J201805 as tb2_J201805"
        pSql += ",tb2.J201806 as tb2_J201806"
        pSql += ",tb2.J201807 as tb2_J201807"
        pSql += ",tb2.J201808 as tb2_J201808"
        pSql += ",tb2.J201809 as tb2_J201809"
        pSql += ",tb2.J201810 as tb2_J201810"
        pSql += ",tb2.J201811 as tb2_J201811"
        pSql += ",tb2.J201812 as tb2_J201812"
        pSql += ",tb2.J201813 as tb2_J201813"
        pSql += ",tb2.J201814 as tb2_J201814"
        pSql += ",tb2.J201815 as tb2_J201815"

        pSql += ",tb2.J201001 as tb2_J201001"
        pSql += ",tb2.J201002 as tb2_J201002"
        pSql += ",tb2.J201003 as tb2_J201003"
        pSql += ",tb2.J201004 as tb2_J201004"
        pSql += ",tb2.J201005 as tb2_J201005"
        pSql += ",tb2.J201006 as tb2_J201006"
        pSql += ",tb2.J201007 as tb2_J201007"
        pSql += ",tb2.J201008 as tb2_J201008"
        pSql += ",tb2.J201009 as tb2_J201009"
        pSql += ",tb2.J201010 as tb2_J201010"
        pSql += ",tb2.J201011 as tb2_J201011"
        pSql += ",tb2.J201012 as tb2_J201012"
        pSql += ",tb2.J201013 as tb2_J201013"
        pSql += ",tb2.J201014 as tb2_J201014"
        pSql += ",tb2.J201015 as tb2_J201015"

        pSql += ",tb2.J201901 as tb2_J201901"
        pSql += ",tb2.J201902 as tb2_J201902"
        pSql += ",tb2.J201903 as tb2_J201903"
        pSql += ",tb2.J201904 as tb2_J201904"
        pSql += ",tb2.J201905 as tb2_J201905"
        pSql += ",tb2.J201906 as tb2_J201906"
        pSql += ",tb2.J201907 as tb2_J201907"
        pSql += ",tb2.J201908 as tb2_J201908"
        pSql += ",tb2.J201909 as tb2_J201909"
        pSql += ",tb2.J201910 as tb2_J201910"
        pSql += ",tb2.J201911 as tb2_J201911"
        pSql += ",tb2.J201912 as tb2_J201912"
        pSql += ",tb2.J201913 as tb2_J201913"
        pSql += ",tb2.J201914 as tb2_J201914"
        pSql += ",tb2.J201915 as tb2_J201915"

        ' Unlike tb1 and tb2, tb3 has no J3016xx block: its blocks are 1 to 5, 7, 8, 0 and 9, each
        ' with fifteen columns aliased tb3_.
        pSql += ",tb3.J301101 as tb3_J301101"
        pSql += ",tb3.J301102 as tb3_J301102"
        pSql += ",tb3.J301103 as tb3_J301103"
        pSql += ",tb3.J301104 as tb3_J301104"
        pSql += ",tb3.J301105 as tb3_J301105"
        pSql += ",tb3.J301106 as tb3_J301106"
        pSql += ",tb3.J301107 as tb3_J301107"
        pSql += ",tb3.J301108 as tb3_J301108"
        pSql += ",tb3.J301109 as tb3_J301109"
        pSql += ",tb3.J301110 as tb3_J301110"
        pSql += ",tb3.J301111 as tb3_J301111"
        pSql += ",tb3.J301112 as tb3_J301112"
        pSql += ",tb3.J301113 as tb3_J301113"
        pSql += ",tb3.J301114 as tb3_J301114"
        pSql += ",tb3.J301115 as tb3_J301115"

        pSql += ",tb3.J301201 as tb3_J301201"
        pSql += ",tb3.J301202 as tb3_J301202"
        pSql += ",tb3.J301203 as tb3_J301203"
        pSql += ",tb3.J301204 as tb3_J301204"
        pSql += ",tb3.J301205 as tb3_J301205"
        pSql += ",tb3.J301206 as tb3_J301206"
        pSql += ",tb3.J301207 as tb3_J301207"
        pSql += ",tb3.J301208 as tb3_J301208"
        pSql += ",tb3.J301209 as tb3_J301209"
        pSql += ",tb3.J301210 as tb3_J301210"
        pSql += ",tb3.J301211 as tb3_J301211"
        pSql += ",tb3.J301212 as tb3_J301212"
        pSql += ",tb3.J301213 as tb3_J301213"
        pSql += ",tb3.J301214 as tb3_J301214"
        pSql += ",tb3.J301215 as tb3_J301215"

        pSql += ",tb3.J301301 as tb3_J301301"
        pSql += ",tb3.J301302 as tb3_J301302"
        pSql += ",tb3.J301303 as tb3_J301303"
        pSql += ",tb3.J301304 as tb3_J301304"
        pSql += ",tb3.J301305 as tb3_J301305"
        pSql += ",tb3.J301306 as tb3_J301306"
        pSql += ",tb3.J301307 as tb3_J301307"
        pSql += ",tb3.J301308 as tb3_J301308"
        pSql += ",tb3.J301309 as tb3_J301309"
        pSql += ",tb3.J301310 as tb3_J301310"
        pSql += ",tb3.J301311 as tb3_J301311"
        pSql += ",tb3.J301312 as tb3_J301312"
        pSql += ",tb3.J301313 as tb3_J301313"
        pSql += ",tb3.J301314 as tb3_J301314"
        pSql += ",tb3.J301315 as tb3_J301315"

        pSql += ",tb3.J301401 as tb3_J301401"
        pSql += ",tb3.J301402 as tb3_J301402"
        pSql += ",tb3.J301403 as tb3_J301403"
        pSql += ",tb3.J301404 as tb3_J301404"
        pSql += ",tb3.J301405 as tb3_J301405"
        pSql += ",tb3.J301406 as tb3_J301406"
        pSql += ",tb3.J301407 as tb3_J301407"
        pSql += ",tb3.J301408 as tb3_J301408"
        pSql += ",tb3.J301409 as tb3_J301409"
        pSql += ",tb3.J301410 as tb3_J301410"
        pSql += ",tb3.J301411 as tb3_J301411"
        pSql += ",tb3.J301412 as tb3_J301412"
        pSql += ",tb3.J301413 as tb3_J301413"
        pSql += ",tb3.J301414 as tb3_J301414"
        pSql += ",tb3.J301415 as tb3_J301415"

        pSql += ",tb3.J301501 as tb3_J301501"
        pSql += ",tb3.J301502 as tb3_J301502"
        pSql += ",tb3.J301503 as tb3_J301503"
        pSql += ",tb3.J301504 as tb3_J301504"
        pSql += ",tb3.J301505 as tb3_J301505"
        pSql += ",tb3.J301506 as tb3_J301506"
        pSql += ",tb3.J301507 as tb3_J301507"
        pSql += ",tb3.J301508 as tb3_J301508"
        pSql += ",tb3.J301509 as tb3_J301509"
        pSql += ",tb3.J301510 as tb3_J301510"
        pSql += ",tb3.J301511 as tb3_J301511"
        pSql += ",tb3.J301512 as tb3_J301512"
        pSql += ",tb3.J301513 as tb3_J301513"
        pSql += ",tb3.J301514 as tb3_J301514"
        pSql += ",tb3.J301515 as tb3_J301515"

        pSql += ",tb3.J301701 as tb3_J301701"
        pSql += ",tb3.J301702 as tb3_J301702"
        pSql += ",tb3.J301703 as tb3_J301703"
        pSql += ",tb3.J301704 as tb3_J301704"
        pSql += ",tb3.J301705 as tb3_J301705"
        pSql += ",tb3.J301706 as tb3_J301706"
        pSql += ",tb3.J301707 as tb3_J301707"
        pSql += ",tb3.J301708 as tb3_J301708"
        pSql += ",tb3.J301709 as tb3_J301709"
        pSql += ",tb3.J301710 as tb3_J301710"
        pSql += ",tb3.J301711 as tb3_J301711"
        pSql += ",tb3.J301712 as tb3_J301712"
        pSql += ",tb3.J301713 as tb3_J301713"
        pSql += ",tb3.J301714 as tb3_J301714"
        pSql += ",tb3.J301715 as tb3_J301715"

        pSql += ",tb3.J301801 as tb3_J301801"
        pSql += ",tb3.J301802 as tb3_J301802"
        pSql += ",tb3.J301803 as tb3_J301803"
        pSql += ",tb3.J301804 as tb3_J301804"
        pSql += ",tb3.J301805 as tb3_J301805"
        pSql += ",tb3.J301806 as tb3_J301806"
        pSql += ",tb3.J301807 as tb3_J301807"
        pSql += ",tb3.J301808 as tb3_J301808"
        pSql += ",tb3.J301809 as tb3_J301809"
        pSql += ",tb3.J301810 as tb3_J301810"
        pSql += ",tb3.J301811 as tb3_J301811"
        pSql += ",tb3.J301812 as tb3_J301812"
        pSql += ",tb3.J301813 as tb3_J301813"
        pSql += ",tb3.J301814 as tb3_J301814"
        pSql += ",tb3.J301815 as tb3_J301815"

        pSql += ",tb3.J301001 as tb3_J301001"
        pSql += ",tb3.J301002 as tb3_J301002"
        pSql += ",tb3.J301003 as tb3_J301003"
        pSql += ",tb3.J301004 as tb3_J301004"
        pSql += ",tb3.J301005 as tb3_J301005"
        pSql += ",tb3.J301006 as tb3_J301006"
        pSql += ",tb3.J301007 as tb3_J301007"
        pSql += ",tb3.J301008 as tb3_J301008"
        pSql += ",tb3.J301009 as tb3_J301009"
        pSql += ",tb3.J301010 as tb3_J301010"
        pSql += ",tb3.J301011 as tb3_J301011"
        pSql += ",tb3.J301012 as tb3_J301012"
        pSql += ",tb3.J301013 as tb3_J301013"
        pSql += ",tb3.J301014 as tb3_J301014"
        pSql += ",tb3.J301015 as tb3_J301015"

        pSql += ",tb3.J301901 as tb3_J301901"
        pSql += ",tb3.J301902 as tb3_J301902"
        pSql += ",tb3.J301903 as tb3_J301903"
        pSql += ",tb3.J301904 as tb3_J301904"
        pSql += ",tb3.J301905 as tb3_J301905"
        pSql += ",tb3.J301906 as tb3_J301906"
        pSql += ",tb3.J301907 as tb3_J301907"
        pSql += ",tb3.J301908 as tb3_J301908"
        pSql += ",tb3.J301909 as tb3_J301909"
        pSql += ",tb3.J301910 as tb3_J301910"
        pSql += ",tb3.J301911 as tb3_J301911"
        pSql += ",tb3.J301912 as tb3_J301912"
        pSql += ",tb3.J301913 as tb3_J301913"
        pSql += ",tb3.J301914 as tb3_J301914"
        pSql += ",tb3.J301915 as tb3_J301915"

        ' tb4 follows the tb3 pattern, with no J4016xx block and the tb4_ prefix on every alias.
        pSql += ",tb4.J401101 as tb4_J401101"
        pSql += ",tb4.J401102 as tb4_J401102"
        pSql += ",tb4.J401103 as tb4_J401103"
        pSql += ",tb4.J401104 as tb4_J401104"
        pSql += ",tb4.J401105 as tb4_J401105"
        pSql += ",tb4.J401106 as tb4_J401106"
        pSql += ",tb4.J401107 as tb4_J401107"
        pSql += ",tb4.J401108 as tb4_J401108"
        pSql += ",tb4.J401109 as tb4_J401109"
        pSql += ",tb4.J401110 as tb4_J401110"
        pSql += ",tb4.J401111 as tb4_J401111"
        pSql += ",tb4.J401112 as tb4_J401112"
        pSql += ",tb4.J401113 as tb4_J401113"
        pSql += ",tb4.J401114 as tb4_J401114"
        pSql += ",tb4.J401115 as tb4_J401115"

        pSql += ",tb4.J401201 as tb4_J401201"
        pSql += ",tb4.J401202 as tb4_J401202"
        pSql += ",tb4.J401203 as tb4_J401203"
        pSql += ",tb4.J401204 as tb4_J401204"
        pSql += ",tb4.J401205 as tb4_J401205"
        pSql += ",tb4.J401206 as tb4_J401206"
        pSql += ",tb4.J401207 as tb4_J401207"
        pSql += ",tb4.J401208 as tb4_J401208"
        pSql += ",tb4.J401209 as tb4_J401209"
        pSql += ",tb4.J401210 as tb4_J401210"
        pSql += ",tb4.J401211 as tb4_J401211"
        pSql += ",tb4.J401212 as tb4_J401212"
        pSql += ",tb4.J401213 as tb4_J401213"
        pSql += ",tb4.J401214 as tb4_J401214"
        pSql += ",tb4.J401215 as tb4_J401215"

        pSql += ",tb4.J401301 as tb4_J401301"
        pSql += ",tb4.J401302 as tb4_J401302"
        pSql += ",tb4.J401303 as tb4_J401303"
        pSql += ",tb4.J401304 as tb4_J401304"
        pSql += ",tb4.J401305 as tb4_J401305"
        pSql += ",tb4.J401306 as tb4_J401306"
        pSql += ",tb4.J401307 as tb4_J401307"
        pSql += ",tb4.J401308 as tb4_J401308"
        pSql += ",tb4.J401309 as tb4_J401309"
        pSql += ",tb4.J401310 as tb4_J401310"
        pSql += ",tb4.J401311 as tb4_J401311"
        pSql += ",tb4.J401312 as tb4_J401312"
        pSql += ",tb4.J401313 as tb4_J401313"
        pSql += ",tb4.J401314 as tb4_J401314"
        pSql += ",tb4.J401315 as tb4_J401315"

        pSql += ",tb4.J401401 as tb4_J401401"
        pSql += ",tb4.J401402 as tb4_J401402"
        pSql += ",tb4.J401403 as tb4_J401403"
        pSql += ",tb4.J401404 as tb4_J401404"
        pSql += ",tb4.J401405 as tb4_J401405"
        pSql += ",tb4.J401406 as tb4_J401406"
        pSql += ",tb4.J401407 as tb4_J401407"
        pSql += ",tb4.J401408 as tb4_J401408"
        pSql += ",tb4.J401409 as tb4_J401409"
        pSql += ",tb4.J401410 as tb4_J401410"
        pSql += ",tb4.J401411 as tb4_J401411"
        pSql += ",tb4.J401412 as tb4_J401412"
        pSql += ",tb4.J401413 as tb4_J401413"
        pSql += ",tb4.J401414 as tb4_J401414"
        pSql += ",tb4.J401415 as tb4_J401415"

        pSql += ",tb4.J401501 as tb4_J401501"
        pSql += ",tb4.J401502 as tb4_J401502"
        pSql += ",tb4.J401503 as tb4_J401503"
        pSql += ",tb4.J401504 as tb4_J401504"
        pSql += ",tb4.J401505 as tb4_J401505"
        pSql += ",tb4.J401506 as tb4_J401506"
        pSql += ",tb4.J401507 as tb4_J401507"
        pSql += ",tb4.J401508 as tb4_J401508"
        pSql += ",tb4.J401509 as tb4_J401509"
        pSql += ",tb4.J401510 as tb4_J401510"
        pSql += ",tb4.J401511 as tb4_J401511"
        pSql += ",tb4.J401512 as tb4_J401512"
        pSql += ",tb4.J401513 as tb4_J401513"
        pSql += ",tb4.J401514 as tb4_J401514"
        pSql += ",tb4.J401515 as tb4_J401515"

        pSql += ",tb4.J401701 as tb4_J401701"
        pSql += ",tb4.J401702 as tb4_J401702"
        pSql += ",tb4.J401703 as tb4_J401703"
        pSql += ",tb4.J401704 as tb4_J401704"
        pSql += ",tb4.J401705 as tb4_J401705"
        pSql += ",tb4.J401706 as tb4_J401706"
        pSql += ",tb4.J401707 as tb4_J401707"
        pSql += ",tb4.J401708 as tb4_J401708"
        pSql += ",tb4.J401709 as tb4_J401709"
        pSql += ",tb4.J401710 as tb4_J401710"
        pSql += ",tb4.J401711 as tb4_J401711"
        pSql += ",tb4.J401712 as tb4_J401712"
        pSql += ",tb4.J401713 as tb4_J401713"
        pSql += ",tb4.J401714 as tb4_J401714"
        pSql += ",tb4.J401715 as tb4_J401715"

        pSql += ",tb4.J401801 as tb4_J401801"
        pSql += ",tb4.J401802 as tb4_J401802"
        pSql += ",tb4.J401803 as tb4_J401803"
        pSql += ",tb4.J401804 as tb4_J401804"
        pSql += ",tb4.J401805 as tb4_J401805"
        pSql += ",tb4.J401806 as tb4_J401806"
        pSql += ",tb4.J401807 as tb4_J401807"
        pSql += ",tb4.J401808 as tb4_J401808"
        pSql += ",tb4.J401809 as tb4_J401809"
        pSql += ",tb4.J401810 as tb4_J401810"
        pSql += ",tb4.J401811 as tb4_J401811"
        pSql += ",tb4.J401812 as tb4_J401812"
        pSql += ",tb4.J401813 as tb4_J401813"
        pSql += ",tb4.J401814 as tb4_J401814"
        pSql += ",tb4.J401815 as tb4_J401815"

        pSql += ",tb4.J401001 as tb4_J401001"
        pSql += ",tb4.J401002 as tb4_J401002"
        pSql += ",tb4.J401003 as tb4_J401003"
        pSql += ",tb4.J401004 as tb4_J401004"
        pSql += ",tb4.J401005 as tb4_J401005"
        pSql += ",tb4.J401006 as tb4_J401006"
        pSql += ",tb4.J401007 as tb4_J401007"
        pSql += ",tb4.J401008 as tb4_J401008"
        pSql += ",tb4.J401009 as tb4_J401009"
        pSql += ",tb4.J401010 as tb4_J401010"
        pSql += ",tb4.J401011 as tb4_J401011"
        pSql += ",tb4.J401012 as tb4_J401012"
        pSql += ",tb4.J401013 as tb4_J401013"
        pSql += ",tb4.J401014 as tb4_J401014"
        pSql += ",tb4.J401015 as tb4_J401015"

        pSql += ",tb4.J401901 as tb4_J401901"
        pSql += ",tb4.J401902 as tb4_J401902"
        pSql += ",tb4.J401903 as tb4_J401903"
        pSql += ",tb4.J401904 as tb4_J401904"
        pSql += ",tb4.J401905 as tb4_J401905"
        pSql += ",tb4.J401906 as tb4_J401906"
        pSql += ",tb4.J401907 as tb4_J401907"
        pSql += ",tb4.J401908 as tb4_J401908"
        pSql += ",tb4.J401909 as tb4_J401909"
        pSql += ",tb4.J401910 as tb4_J401910"
        pSql += ",tb4.J401911 as tb4_J401911"
        pSql += ",tb4.J401912 as tb4_J401912"
        pSql += ",tb4.J401913 as tb4_J401913"
        pSql += ",tb4.J401914 as tb4_J401914"
        pSql += ",tb4.J401915 as tb4_J401915"

        ' Each of these columns is a correlated scalar subquery that reads one column from
        ' JISY08F22F for the current row's NENDO, TCD and HCD. It gives NULL when no row matches,
        ' and the database raises an error if more than one row matches the key. The alias is the
        ' bare column name, with no table prefix.
        pSql += ",(select J1501 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J1501"
        pSql += ",(select J1502 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J1502"
        pSql += ",(select J1503 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J1503"
        pSql += ",(select J1504 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J1504"
        pSql += ",(select J1505 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J1505"
        pSql += ",(select J1506 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J1506"
        ' The J15xx set has suffixes 01 to 06 and then 08 and 09; there is no J1507.
        pSql += ",(select J1508 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J1508"
        pSql += ",(select J1509 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J1509"

        ' The J35xx set has suffixes 01 to 05 and then 08 and 09, so it has two fewer columns than
        ' J15xx.
        pSql += ",(select J3501 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J3501"
        pSql += ",(select J3502 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J3502"
        pSql += ",(select J3503 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J3503"
        pSql += ",(select J3504 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J3504"
        pSql += ",(select J3505 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J3505"
        pSql += ",(select J3508 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J3508"
        pSql += ",(select J3509 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J3509"

        ' Single column from the same JISY08F22F row.
        pSql += ",(select J0151 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J0151"

        ' J25xx uses the same suffixes as J15xx: 01 to 06, 08 and 09.
        pSql += ",(select J2501 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J2501"
        pSql += ",(select J2502 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J2502"
        pSql += ",(select J2503 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J2503"
        pSql += ",(select J2504 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J2504"
        pSql += ",(select J2505 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J2505"
        pSql += ",(select J2506 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J2506"
        pSql += ",(select J2508 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J2508"
        pSql += ",(select J2509 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J2509"

        ' J45xx uses the same suffixes as J35xx: 01 to 05, 08 and 09.
        pSql += ",(select J4501 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J4501"
        pSql += ",(select J4502 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J4502"
        pSql += ",(select J4503 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J4503"
        pSql += ",(select J4504 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J4504"
        pSql += ",(select J4505 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J4505"
        pSql += ",(select J4508 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J4508"
        pSql += ",(select J4509 from JISY08F22F where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as J4509"

        ' Names come from left joins, so a missing insurer or prefecture master row gives NULL
        ' names but keeps the data row.
        pSql += ", hm1.TNM as hm1_TNM"
        pSql += ", hm1.HNM as hm1_HNM"
        pSql += ", tm1.TNM as tm1_TNM"
        ' Gives the three-digit code to show, preferring oldhcd when it is positive. Examples:
        ' oldhcd 45 and hcd 7 give '045'; oldhcd 0 or NULL with hcd 7 gives '007'. 'FM000'
        ' zero-pads to three digits with no leading blank.
        pSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' Print flag and check date and time come from the status subquery jm1 and are NULL when
        ' that insurer has no 'J' status row.
        pSql += ", jm1.印刷F as jm1_印刷F"
        pSql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Keeps only the time of day as text, for example 14:05:09.
        pSql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Era name and start date covering gﾈﾝﾄﾞ, from the join gm1.
        pSql += ", gm1.GENGO as gm1_GENGO"
        pSql += ", gm1.SDATE as gm1_SDATE"

        ' dtw is set further down: gﾈﾝｹﾞﾂ minus 3 months when the insurer number is 0, 999 or from
        ' 1 to 299 (And binds tighter than Or), otherwise minus 2 months. Examples: gﾈﾝｹﾞﾂ
        ' 2021-07-01 with insurer 13 gives 2021-04-01, and with insurer 300 gives 2021-05-01.
        ' DateAdd clamps to month end, so 2021-05-31 minus 3 months is 2021-02-28. IIf evaluates
        ' both DateAdd calls before choosing.
        Dim dtw As Date

        ' Era covering gﾈﾝｹﾞﾂ, from the join gm2.
        pSql += ", gm2.GENGO as gm2_GENGO"
        pSql += ", gm2.SDATE as gm2_SDATE"

        ' Era covering dtw, from the join gm3.
        pSql += ", gm3.GENGO as gm3_GENGO"
        pSql += ", gm3.SDATE as gm3_SDATE"

        ' 翌年度４月１日の元号を取得するため
        dtw = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' dtw is concatenated by implicit Date-to-String conversion, so stuki follows the server's
        ' current culture format rather than the fixed yyyyMMdd used in the era joins.
        pSql += ",'" & dtw & "' as stuki"

        ' The inner joins drop any tb1 key that is missing from JISYFINP2, JISYFINP3 or JISYFINP4,
        ' so such an insurer does not appear in the report.
        pSql += " from JISYFINP1 as tb1"
        pSql += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        pSql += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        pSql += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        ' Left joins to the masters keep every data row; if a master has duplicate keys, the row
        ' is repeated once per match.
        pSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        pSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column removes exact duplicates from 状況F. If one key has
        ' several 'J' rows that differ in flag, date or time, each distinct row still joins and
        ' the report row is repeated.
        pSql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Picks the era whose SDATE..EDATE range contains the date, compared against eight-digit
        ' yyyyMMdd text. No covering era gives NULL era columns, and overlapping ranges multiply
        ' the rows.
        pSql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        pSql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        pSql += " left join GENGO as gm3 on gm3.SDATE <= '" & dtw.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtw.ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ is turned into text by implicit culture-dependent conversion before it is compared
        ' with NENDO. The prefecture number is inserted as a bare integer.
        pSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Sorting is by the real hcd, even though hm1_hcd may show oldhcd, so the displayed codes
        ' need not appear in ascending order.
        pSql += " order by tb1.hcd"

        ' The statement is passed to ExecuteSql3 with its trailing semicolon included.
        pSql += ";"
        Return pSql

    End Function

    ''' <summary>
    ''' pMsg1 and pMsg2 are JavaScript-encoded inside a single-quoted JavaScript string, with \n
    ''' between them as the line break in the alert. Response.Write puts the script at the current
    ''' point of the response.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim lMsg As String

        lMsg = "<script language=javascript>"
        ' Example: pMsg1 "Page_Load" and pMsg2 "can't connect" produce an alert with two lines.
        ' JavaScriptStringEncode escapes the apostrophe, so it cannot end the single-quoted
        ' literal early.
        lMsg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        ' The two literals join to the ordinary closing script tag.
        lMsg += "</sc" & "ript>"

        ' Written during Page_Load, so the script lands ahead of the page's rendered HTML.
        Response.Write(lMsg)

    End Sub

End Class
