' Builds a PDF report for one fiscal year and one prefecture and writes it straight back as the
' HTTP response instead of an HTML page. On load, the page copies the selection held in the
' session parameter structure into its own fields. It then builds one large SELECT from those
' fields and runs it through an ODBC connection. The first result table is bound to a local RDLC
' report, and the rendered bytes are written out. The SQL must be built after the fields are
' filled, because Sql_Select_Set reads the year, month, prefecture and insurer values from the
' fields rather than from the session. Failures inside the Try block, other than the
' end-of-response abort, are shown to the browser as a script alert, and the Finally block always
' closes the connection.
Imports Microsoft.Reporting.WebForms

''' <summary>
''' The ReportViewer1 control serves only as a local rendering engine here: its output is sent to
''' the client as PDF bytes and is not shown inside the page.
''' </summary>
Public Class J0801F印
    Inherits System.Web.UI.Page

    '共通項目
    Dim guserid As String                   'ﾕｰｻﾞｰID
    ''' <summary>
    ''' Formatted to two digits in gchkkey and written unquoted into the WHERE clause as the TCD
    ''' filter of the query.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer          '選択都道府県番号
    ''' <summary>
    ''' Formatted to three digits in gchkkey and used to choose stuki's month offset in
    ''' Sql_Select_Set, but it is not part of the WHERE filter, so the report covers every insurer
    ''' of the prefecture.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer             '選択保険者コード
    ''' <summary>
    ''' Kept as a full date: its year and month go into gchkkey, and the same value is the lookup
    ''' date for the gm2 era row and the base from which stuki is derived.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                      '選択年月
    ''' <summary>
    ''' Used as the year for most of the query: gchkkey takes its four-digit year, the NENDO filter
    ''' compares against it, and the year labels and the gm1 era row are computed from it.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date                       '選択年度
    ''' <summary>
    ''' Padded to two digits at the end of gchkkey; a value above 99 widens the key instead of being
    ''' cut.
    ''' </summary>
    Dim gdiv As Integer
    Dim gmenu As String                     'Sesson("menu")
    Dim gikbn1 As Integer                   '委託区分１
    Dim gikbn2 As Integer                   '委託区分２
    Dim gikbn3 As Integer                   '委託区分３
    Dim gskbn1 As String                    '選択保険者区分１
    Dim gskbn2 As String                    '選択保険者区分２
    Dim gskbn3 As String                    '選択保険者区分３
    ''' <summary>
    ''' Built in Page_Load from the year, month, prefecture, insurer and division fields; see the
    ''' worked example at its assignment.
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' Declared with upper bound 8, so in Visual Basic it holds nine strings, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Created with each page instance; Sql_Select_Set calls its GetWareki to produce the year
    ''' label columns.
    ''' </summary>
    Dim cm As New ClsCommon             '共通クラス

    ''' <summary>
    ''' Filled from Session("Param") on every load; most of the fields above are copied from it, so
    ''' the page works on the values present in the session at the time of the request.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct       'パラメータ格納域

    ''' <summary>
    ''' Runs the whole request in one pass: session check, field setup, query, render and write.
    ''' Because Response.End is called after the PDF bytes are written, none of the page's normal
    ''' HTML output follows them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '----------------------------------------------------
        'セッションが無ければログインページへの遷移し、タイムアウトとする
        '----------------------------------------------------
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response by raising ThreadAbortException,
            ' so when the session has expired, nothing after this line runs for the request.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' If Session("Param") holds an object that cannot be converted to Param_Struct, the
            ' exception is raised here, before the Try block, so JMsgBox does not report it.
            pm = Session("Param")
        End If

        '----------------------------------------------------
        '共通項目取得
        '----------------------------------------------------
        guserid = Me.pm.guserid
        ' The copies made here are what Sql_Select_Set reads, so this block must run before the
        ' SQL text is built further down.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = Me.pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = Me.pm.gﾈﾝﾄﾞ
        gdiv = Me.pm.gdiv
        gmenu = Me.pm.gmenu
        gikbn1 = Me.pm.gikbn1
        gikbn2 = Me.pm.gikbn2
        gikbn3 = Me.pm.gikbn3
        gskbn1 = Me.pm.gskbn1
        gskbn2 = Me.pm.gskbn2
        gskbn3 = Me.pm.gskbn3
        ' Builds a fixed-width key from the four-digit year of gﾈﾝﾄﾞ, the year and month of
        ' gﾈﾝｹﾞﾂ, a two-digit prefecture, a three-digit insurer and a two-digit division. Example:
        ' gﾈﾝﾄﾞ 2020-04-01, gﾈﾝｹﾞﾂ 2021-03-01, prefecture 13, insurer 5 and division 1 give "2020"
        ' + "202103" + "13" + "005" + "01" = "20202021031300501", 17 characters. A number wider
        ' than its padding, such as insurer 1000, lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & _
                  gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & _
                  gdiv.ToString("d2")
        '----------------------------------------------------
        'レポート出力
        '----------------------------------------------------
        Dim ServerPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim OdbcDB As OdbcDbIf
        Dim SelectComm As String
        Dim ds As DataSet
        Dim ds1 As ReportDataSource
        '----------------------------------------------------
        ' データ取得
        '----------------------------------------------------
        OdbcDB = New OdbcDbIf
        ' This DataSet is replaced by the one ExecuteSql3 returns, so its name is not what the
        ' report binds to; the binding name comes from ds1.Name below.
        ds = New DataSet("DataSet1")
        ds1 = New ReportDataSource
        ' The SQL text is built outside the Try block, so an exception raised while building it is
        ' not caught by the handlers below and no alert is written.
        SelectComm = Sql_Select_Set()

        ' The Try block covers connection, query, rendering and writing, so a failure in any of
        ' these reaches either the abort handler or JMsgBox, and Finally disconnects in both
        ' cases.
        Try
            '----------------------------------------------------
            '接続
            '----------------------------------------------------
            OdbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            '----------------------------------------------------
            '検索
            '----------------------------------------------------
            ds = OdbcDB.ExecuteSql3(SelectComm, -1)
            '----------------------------------------------------
            ' レポート出力
            '----------------------------------------------------
            ReportViewer1.Reset()
            ' ReportViewer1 is reset just before this line, which clears any earlier report
            ' definition and data sources. The RDLC file is then looked up in the application's
            ' physical root folder, found by mapping the application path, not in the folder of
            ' this page.
            ReportViewer1.LocalReport.ReportPath = ServerPath & "J0801F印.rdlc"
            ' This name must equal the dataset name declared inside the RDLC file; if they differ,
            ' rendering fails because the report cannot find its data.
            ds1.Name = "DataSet1"
            ' Only the first table of the result is bound. Each row becomes one record for the
            ' report, one per insurer of the prefecture that passes the joins. If the query
            ' returns no rows, the report is still rendered over an empty table.
            ds1.Value = ds.Tables(0)
            ' Because Reset cleared the collection, this is the only data source present when the
            ' report renders.
            ReportViewer1.LocalReport.DataSources.Add(ds1)

            ' Rendering with format "PDF" and every other argument Nothing uses the report's
            ' default device settings and discards the out values for MIME type, encoding, file
            ' extension, streams and warnings, so the whole document comes back as one byte array.
            Dim bytesPDF As Byte() =
                ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The content type tells the browser to treat the body as a PDF; no
            ' Content-Disposition header is set, so whether it is shown inline or saved is left to
            ' the browser.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytesPDF)
            ' Response.End sends what has been written and stops the request by raising
            ' ThreadAbortException. The first Catch below receives it, so it is not treated as an
            ' error. The runtime raises it again after that block, and Finally still disconnects.
            Response.End()
            '----------------------------------------------------
            'データセット解放
            '----------------------------------------------------
            ds.Dispose()
            ds1 = Nothing

        Catch ThreadEx As System.Threading.ThreadAbortException
            'これは例外ではないです

        Catch ex As Exception
            ' Connection, query and rendering failures end up here and are written to the response
            ' as an alert script carrying the method name and the exception message. Response.End
            ' has not been called on this path, so the page's normal markup is rendered after the
            ' script.
            JMsgBox("Page_Load", ex.Message)

        Finally
            '----------------------------------------------------
            '切断処理
            '----------------------------------------------------
            OdbcDB.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT statement as text, with every selection value written into it as a
    ''' literal. Each result row joins JISYFINP1 through JISYFINP4 for one insurer and adds scalar
    ''' lookups, year labels, master names, status fields, era rows and a derived month. The column
    ''' aliases are the field names the RDLC report binds to, so renaming, adding or dropping one
    ''' here needs the same change in the report.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim Sql_Select_Set_Result As String = ""
        Sql_Select_Set_Result = "select "
        ' Each column is aliased with its table alias as a prefix, tb1_ through tb4_, so the four
        ' tables keep distinct names in the single flat result table.
        Sql_Select_Set_Result += " tb1.TCD as tb1_TCD"
        Sql_Select_Set_Result += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set_Result += ",tb1.NENDO as tb1_NENDO"
        ' Columns are named J, the table number, 01, a group digit and a two-digit item; tb1
        ' selects groups 1 to 9 and 0, each with items 01 to 09.
        Sql_Select_Set_Result += ",tb1.J101101 as tb1_J101101"
        Sql_Select_Set_Result += ",tb1.J101102 as tb1_J101102"
        Sql_Select_Set_Result += ",tb1.J101103 as tb1_J101103"
        Sql_Select_Set_Result += ",tb1.J101104 as tb1_J101104"
        Sql_Select_Set_Result += ",tb1.J101105 as tb1_J101105"
        Sql_Select_Set_Result += ",tb1.J101106 as tb1_J101106"
        Sql_Select_Set_Result += ",tb1.J101107 as tb1_J101107"
        Sql_Select_Set_Result += ",tb1.J101108 as tb1_J101108"
        Sql_Select_Set_Result += ",tb1.J101109 as tb1_J101109"
        Sql_Select_Set_Result += ",tb1.J101201 as tb1_J101201"
        Sql_Select_Set_Result += ",tb1.J101202 as tb1_J101202"
        Sql_Select_Set_Result += ",tb1.J101203 as tb1_J101203"
        Sql_Select_Set_Result += ",tb1.J101204 as tb1_J101204"
        Sql_Select_Set_Result += ",tb1.J101205 as tb1_J101205"
        Sql_Select_Set_Result += ",tb1.J101206 as tb1_J101206"
        Sql_Select_Set_Result += ",tb1.J101207 as tb1_J101207"
        Sql_Select_Set_Result += ",tb1.J101208 as tb1_J101208"
        Sql_Select_Set_Result += ",tb1.J101209 as tb1_J101209"
        Sql_Select_Set_Result += ",tb1.J101301 as tb1_J101301"
        Sql_Select_Set_Result += ",tb1.J101302 as tb1_J101302"
        Sql_Select_Set_Result += ",tb1.J101303 as tb1_J101303"
        Sql_Select_Set_Result += ",tb1.J101304 as tb1_J101304"
        Sql_Select_Set_Result += ",tb1.J101305 as tb1_J101305"
        Sql_Select_Set_Result += ",tb1.J101306 as tb1_J101306"
        Sql_Select_Set_Result += ",tb1.J101307 as tb1_J101307"
        Sql_Select_Set_Result += ",tb1.J101308 as tb1_J101308"
        Sql_Select_Set_Result += ",tb1.J101309 as tb1_J101309"
        Sql_Select_Set_Result += ",tb1.J101401 as tb1_J101401"
        Sql_Select_Set_Result += ",tb1.J101402 as tb1_J101402"
        Sql_Select_Set_Result += ",tb1.J101403 as tb1_J101403"
        Sql_Select_Set_Result += ",tb1.J101404 as tb1_J101404"
        Sql_Select_Set_Result += ",tb1.J101405 as tb1_J101405"
        Sql_Select_Set_Result += ",tb1.J101406 as tb1_J101406"
        Sql_Select_Set_Result += ",tb1.J101407 as tb1_J101407"
        Sql_Select_Set_Result += ",tb1.J101408 as tb1_J101408"
        Sql_Select_Set_Result += ",tb1.J101409 as tb1_J101409"
        Sql_Select_Set_Result += ",tb1.J101501 as tb1_J101501"
        Sql_Select_Set_Result += ",tb1.J101502 as tb1_J101502"
        Sql_Select_Set_Result += ",tb1.J101503 as tb1_J101503"
        Sql_Select_Set_Result += ",tb1.J101504 as tb1_J101504"
        Sql_Select_Set_Result += ",tb1.J101505 as tb1_J101505"
        Sql_Select_Set_Result += ",tb1.J101506 as tb1_J101506"
        Sql_Select_Set_Result += ",tb1.J101507 as tb1_J101507"
        Sql_Select_Set_Result += ",tb1.J101508 as tb1_J101508"
        Sql_Select_Set_Result += ",tb1.J101509 as tb1_J101509"
        Sql_Select_Set_Result += ",tb1.J101601 as tb1_J101601"
        Sql_Select_Set_Result += ",tb1.J101602 as tb1_J101602"
        Sql_Select_Set_Result += ",tb1.J101603 as tb1_J101603"
        Sql_Select_Set_Result += ",tb1.J101604 as tb1_J101604"
        Sql_Select_Set_Result += ",tb1.J101605 as tb1_J101605"
        Sql_Select_Set_Result += ",tb1.J101606 as tb1_J101606"
        Sql_Select_Set_Result += ",tb1.J101607 as tb1_J101607"
        Sql_Select_Set_Result += ",tb1.J101608 as tb1_J101608"
        Sql_Select_Set_Result += ",tb1.J101609 as tb1_J101609"
        Sql_Select_Set_Result += ",tb1.J101701 as tb1_J101701"
        Sql_Select_Set_Result += ",tb1.J101702 as tb1_J101702"
        Sql_Select_Set_Result += ",tb1.J101703 as tb1_J101703"
        Sql_Select_Set_Result += ",tb1.J101704 as tb1_J101704"
        Sql_Select_Set_Result += ",tb1.J101705 as tb1_J101705"
        Sql_Select_Set_Result += ",tb1.J101706 as tb1_J101706"
        Sql_Select_Set_Result += ",tb1.J101707 as tb1_J101707"
        Sql_Select_Set_Result += ",tb1.J101708 as tb1_J101708"
        Sql_Select_Set_Result += ",tb1.J101709 as tb1_J101709"
        Sql_Select_Set_Result += ",tb1.J101801 as tb1_J101801"
        Sql_Select_Set_Result += ",tb1.J101802 as tb1_J101802"
        Sql_Select_Set_Result += ",tb1.J101803 as tb1_J101803"
        Sql_Select_Set_Result += ",tb1.J101804 as tb1_J101804"
        Sql_Select_Set_Result += ",tb1.J101805 as tb1_J101805"
        Sql_Select_Set_Result += ",tb1.J101806 as tb1_J101806"
        Sql_Select_Set_Result += ",tb1.J101807 as tb1_J101807"
        Sql_Select_Set_Result += ",tb1.J101808 as tb1_J101808"
        Sql_Select_Set_Result += ",tb1.J101809 as tb1_J101809"
        Sql_Select_Set_Result += ",tb1.J101001 as tb1_J101001"
        Sql_Select_Set_Result += ",tb1.J101002 as tb1_J101002"
        Sql_Select_Set_Result += ",tb1.J101003 as tb1_J101003"
        Sql_Select_Set_Result += ",tb1.J101004 as tb1_J101004"
        Sql_Select_Set_Result += ",tb1.J101005 as tb1_J101005"
        Sql_Select_Set_Result += ",tb1.J101006 as tb1_J101006"
        Sql_Select_Set_Result += ",tb1.J101007 as tb1_J101007"
        Sql_Select_Set_Result += ",tb1.J101008 as tb1_J101008"
        Sql_Select_Set_Result += ",tb1.J101009 as tb1_J101009"
        Sql_Select_Set_Result += ",tb1.J101901 as tb1_J101901"
        Sql_Select_Set_Result += ",tb1.J101902 as tb1_J101902"
        Sql_Select_Set_Result += ",tb1.J101903 as tb1_J101903"
        Sql_Select_Set_Result += ",tb1.J101904 as tb1_J101904"
        Sql_Select_Set_Result += ",tb1.J101905 as tb1_J101905"
        Sql_Select_Set_Result += ",tb1.J101906 as tb1_J101906"
        Sql_Select_Set_Result += ",tb1.J101907 as tb1_J101907"
        Sql_Select_Set_Result += ",tb1.J101908 as tb1_J101908"
        Sql_Select_Set_Result += ",tb1.J101909 as tb1_J101909"
        ' tb2 repeats the tb1 layout with the J2 prefix, groups 1 to 9 and 0 with items 01 to 09.
        Sql_Select_Set_Result += ",tb2.J201101 as tb2_J201101"
        Sql_Select_Set_Result += ",tb2.J201102 as tb2_J201102"
        Sql_Select_Set_Result += ",tb2.J201103 as tb2_J201103"
        Sql_Select_Set_Result += ",tb2.J201104 as tb2_J201104"
        Sql_Select_Set_Result += ",tb2.J201105 as tb2_J201105"
        Sql_Select_Set_Result += ",tb2.J201106 as tb2_J201106"
        Sql_Select_Set_Result += ",tb2.J201107 as tb2_J201107"
        Sql_Select_Set_Result += ",tb2.J201108 as tb2_J201108"
        Sql_Select_Set_Result += ",tb2.J201109 as tb2_J201109"
        Sql_Select_Set_Result += ",tb2.J201201 as tb2_J201201"
        Sql_Select_Set_Result += ",tb2.J201202 as tb2_J201202"
        Sql_Select_Set_Result += ",tb2.J201203 as tb2_J201203"
        Sql_Select_Set_Result += ",tb2.J201204 as tb2_J201204"
        Sql_Select_Set_Result += ",tb2.J201205 as tb2_J201205"
        Sql_Select_Set_Result += ",tb2.J201206 as tb2_J201206"
        Sql_Select_Set_Result += ",tb2.J201207 as tb2_J201207"
        Sql_Select_Set_Result += ",tb2.J201208 as tb2_J201208"
        Sql_Select_Set_Result += ",tb2.J201209 as tb2_J201209"
        Sql_Select_Set_Result += ",tb2.J201301 as tb2_J201301"
        Sql_Select_Set_Result += ",tb2.J201302 as tb2_J201302"
        Sql_Select_Set_Result += ",tb2.J201303 as tb2_J201303"
        Sql_Select_Set_Result += ",tb2.J201304 as tb2_J201304"
        Sql_Select_Set_Result += ",tb2.J201305 as tb2_J201305"
        Sql_Select_Set_Result += ",tb2.J201306 as tb2_J201306"
        Sql_Select_Set_Result += ",tb2.J201307 as tb2_J201307"
        Sql_Select_Set_Result += ",tb2.J201308 as tb2_J201308"
        Sql_Select_Set_Result += ",tb2.J201309 as tb2_J201309"
        Sql_Select_Set_Result += ",tb2.J201401 as tb2_J201401"
        Sql_Select_Set_Result += ",tb2.J201402 as tb2_J201402"
        Sql_Select_Set_Result += ",tb2.J201403 as tb2_J201403"
        Sql_Select_Set_Result += ",tb2.J201404 as tb2_J201404"
        Sql_Select_Set_Result += ",tb2.J201405 as tb2_J201405"
        Sql_Select_Set_Result += ",tb2.J201406 as tb2_J201406"
        Sql_Select_Set_Result += ",tb2.J201407 as tb2_J201407"
        Sql_Select_Set_Result += ",tb2.J201408 as tb2_J201408"
        Sql_Select_Set_Result += ",tb2.J201409 as tb2_J201409"
        Sql_Select_Set_Result += ",tb2.J201501 as tb2_J201501"
        Sql_Select_Set_Result += ",tb2.J201502 as tb2_J201502"
        Sql_Select_Set_Result += ",tb2.J201503 as tb2_J201503"
        Sql_Select_Set_Result += ",tb2.J201504 as tb2_J201504"
        Sql_Select_Set_Result += ",tb2.J201505 as tb2_J201505"
        Sql_Select_Set_Result += ",tb2.J201506 as tb2_J201506"
        Sql_Select_Set_Result += ",tb2.J201507 as tb2_J201507"
        Sql_Select_Set_Result += ",tb2.J201508 as tb2_J201508"
        Sql_Select_Set_Result += ",tb2.J201509 as tb2_J201509"
        Sql_Select_Set_Result += ",tb2.J201601 as tb2_J201601"
        Sql_Select_Set_Result += ",tb2.J201602 as tb2_J201602"
        Sql_Select_Set_Result += ",tb2.J201603 as tb2_J201603"
        Sql_Select_Set_Result += ",tb2.J201604 as tb2_J201604"
        Sql_Select_Set_Result += ",tb2.J201605 as tb2_J201605"
        Sql_Select_Set_Result += ",tb2.J201606 as tb2_J201606"
        Sql_Select_Set_Result += ",tb2.J201607 as tb2_J201607"
        Sql_Select_Set_Result += ",tb2.J201608 as tb2_J201608"
        Sql_Select_Set_Result += ",tb2.J201609 as tb2_J201609"
        Sql_Select_Set_Result += ",tb2.J201701 as tb2_J201701"
        Sql_Select_Set_Result += ",tb2.J201702 as tb2_J201702"
        Sql_Select_Set_Result += ",tb2.J201703 as tb2_J201703"
        Sql_Select_Set_Result += ",tb2.J201704 as tb2_J201704"
        Sql_Select_Set_Result += ",tb2.J201705 as tb2_J201705"
        Sql_Select_Set_Result += ",tb2.J201706 as tb2_J201706"
        Sql_Select_Set_Result += ",tb2.J201707 as tb2_J201707"
        Sql_Select_Set_Result += ",tb2.J201708 as tb2_J201708"
        Sql_Select_Set_Result += ",tb2.J201709 as tb2_J201709"
        Sql_Select_Set_Result += ",tb2.J201801 as tb2_J201801"
        Sql_Select_Set_Result += ",tb2.J201802 as tb2_J201802"
        Sql_Select_Set_Result += ",tb2.J201803 as tb2_J201803"
        Sql_Select_Set_Result += ",tb2.J201804 as tb2_J201804"
        Sql_Select_Set_Result += ",tb2.J201805 as tb2_J201805"
        Sql_Select_Set_Result += ",tb2.J201806 as tb2_J201806"
        Sql_Select_Set_Result += ",tb2.J201807 as tb2_J201807"
        Sql_Select_Set_Result += ",tb2.J201808 as tb2_J201808"
        Sql_Select_Set_Result += ",tb2.J201809 as tb2_J201809"
        Sql_Select_Set_Result += ",tb2.J201001 as tb2_J201001"
        Sql_Select_Set_Result += ",tb2.J201002 as tb2_J201002"
        Sql_Select_Set_Result += ",tb2.J201003 as tb2_J201003"
        Sql_Select_Set_Result += ",tb2.J201004 as tb2_J201004"
        Sql_Select_Set_Result += ",tb2.J201005 as tb2_J201005"
        Sql_Select_Set_Result += ",tb2.J201006 as tb2_J201006"
        Sql_Select_Set_Result += ",tb2.J201007 as tb2_J201007"
        Sql_Select_Set_Result += ",tb2.J201008 as tb2_J201008"
        Sql_Select_Set_Result += ",tb2.J201009 as tb2_J201009"
        Sql_Select_Set_Result += ",tb2.J201901 as tb2_J201901"
        Sql_Select_Set_Result += ",tb2.J201902 as tb2_J201902"
        Sql_Select_Set_Result += ",tb2.J201903 as tb2_J201903"
        Sql_Select_Set_Result += ",tb2.J201904 as tb2_J201904"
        Sql_Select_Set_Result += ",tb2.J201905 as tb2_J201905"
        Sql_Select_Set_Result += ",tb2.J201906 as tb2_J201906"
        Sql_Select_Set_Result += ",tb2.J201907 as tb2_J201907"
        Sql_Select_Set_Result += ",tb2.J201908 as tb2_J201908"
        Sql_Select_Set_Result += ",tb2.J201909 as tb2_J201909"
        ' The tb3 list goes from group 5 straight to group 7, so no J3016 columns are selected;
        ' the other groups match the tb1 layout.
        Sql_Select_Set_Result += ",tb3.J301101 as tb3_J301101"
        Sql_Select_Set_Result += ",tb3.J301102 as tb3_J301102"
        Sql_Select_Set_Result += ",tb3.J301103 as tb3_J301103"
        Sql_Select_Set_Result += ",tb3.J301104 as tb3_J301104"
        Sql_Select_Set_Result += ",tb3.J301105 as tb3_J301105"
        Sql_Select_Set_Result += ",tb3.J301106 as tb3_J301106"
        Sql_Select_Set_Result += ",tb3.J301107 as tb3_J301107"
        Sql_Select_Set_Result += ",tb3.J301108 as tb3_J301108"
        Sql_Select_Set_Result += ",tb3.J301109 as tb3_J301109"
        Sql_Select_Set_Result += ",tb3.J301201 as tb3_J301201"
        Sql_Select_Set_Result += ",tb3.J301202 as tb3_J301202"
        Sql_Select_Set_Result += ",tb3.J301203 as tb3_J301203"
        Sql_Select_Set_Result += ",tb3.J301204 as tb3_J301204"
        Sql_Select_Set_Result += ",tb3.J301205 as tb3_J301205"
        Sql_Select_Set_Result += ",tb3.J301206 as tb3_J301206"
        Sql_Select_Set_Result += ",tb3.J301207 as tb3_J301207"
        Sql_Select_Set_Result += ",tb3.J301208 as tb3_J301208"
        Sql_Select_Set_Result += ",tb3.J301209 as tb3_J301209"
        Sql_Select_Set_Result += ",tb3.J301301 as tb3_J301301"
        Sql_Select_Set_Result += ",tb3.J301302 as tb3_J301302"
        Sql_Select_Set_Result += ",tb3.J301303 as tb3_J301303"
        Sql_Select_Set_Result += ",tb3.J301304 as tb3_J301304"
        Sql_Select_Set_Result += ",tb3.J301305 as tb3_J301305"
        Sql_Select_Set_Result += ",tb3.J301306 as tb3_J301306"
        Sql_Select_Set_Result += ",tb3.J301307 as tb3_J301307"
        Sql_Select_Set_Result += ",tb3.J301308 as tb3_J301308"
        Sql_Select_Set_Result += ",tb3.J301309 as tb3_J301309"
        Sql_Select_Set_Result += ",tb3.J301401 as tb3_J301401"
        Sql_Select_Set_Result += ",tb3.J301402 as tb3_J301402"
        Sql_Select_Set_Result += ",tb3.J301403 as tb3_J301403"
        Sql_Select_Set_Result += ",tb3.J301404 as tb3_J301404"
        Sql_Select_Set_Result += ",tb3.J301405 as tb3_J301405"
        Sql_Select_Set_Result += ",tb3.J301406 as tb3_J301406"
        Sql_Select_Set_Result += ",tb3.J301407 as tb3_J301407"
        Sql_Select_Set_Result += ",tb3.J301408 as tb3_J301408"
        Sql_Select_Set_Result += ",tb3.J301409 as tb3_J301409"
        Sql_Select_Set_Result += ",tb3.J301501 as tb3_J301501"
        Sql_Select_Set_Result += ",tb3.J301502 as tb3_J301502"
        Sql_Select_Set_Result += ",tb3.J301503 as tb3_J301503"
        Sql_Select_Set_Result += ",tb3.J301504 as tb3_J301504"
        Sql_Select_Set_Result += ",tb3.J301505 as tb3_J301505"
        Sql_Select_Set_Result += ",tb3.J301506 as tb3_J301506"
        Sql_Select_Set_Result += ",tb3.J301507 as tb3_J301507"
        Sql_Select_Set_Result += ",tb3.J301508 as tb3_J301508"
        Sql_Select_Set_Result += ",tb3.J301509 as tb3_J301509"
        Sql_Select_Set_Result += ",tb3.J301701 as tb3_J301701"
        Sql_Select_Set_Result += ",tb3.J301702 as tb3_J301702"
        Sql_Select_Set_Result += ",tb3.J301703 as tb3_J301703"
        Sql_Select_Set_Result += ",tb3.J301704 as tb3_J301704"
        Sql_Select_Set_Result += ",tb3.J301705 as tb3_J301705"
        Sql_Select_Set_Result += ",tb3.J301706 as tb3_J301706"
        Sql_Select_Set_Result += ",tb3.J301707 as tb3_J301707"
        Sql_Select_Set_Result += ",tb3.J301708 as tb3_J301708"
        Sql_Select_Set_Result += ",tb3.J301709 as tb3_J301709"
        Sql_Select_Set_Result += ",tb3.J301801 as tb3_J301801"
        Sql_Select_Set_Result += ",tb3.J301802 as tb3_J301802"
        Sql_Select_Set_Result += ",tb3.J301803 as tb3_J301803"
        Sql_Select_Set_Result += ",tb3.J301804 as tb3_J301804"
        Sql_Select_Set_Result += ",tb3.J301805 as tb3_J301805"
        Sql_Select_Set_Result += ",tb3.J301806 as tb3_J301806"
        Sql_Select_Set_Result += ",tb3.J301807 as tb3_J301807"
        Sql_Select_Set_Result += ",tb3.J301808 as tb3_J301808"
        Sql_Select_Set_Result += ",tb3.J301809 as tb3_J301809"
        Sql_Select_Set_Result += ",tb3.J301001 as tb3_J301001"
        Sql_Select_Set_Result += ",tb3.J301002 as tb3_J301002"
        Sql_Select_Set_Result += ",tb3.J301003 as tb3_J301003"
        Sql_Select_Set_Result += ",tb3.J301004 as tb3_J301004"
        Sql_Select_Set_Result += ",tb3.J301005 as tb3_J301005"
        Sql_Select_Set_Result += ",tb3.J301006 as tb3_J301006"
        Sql_Select_Set_Result += ",tb3.J301007 as tb3_J301007"
        Sql_Select_Set_Result += ",tb3.J301008 as tb3_J301008"
        Sql_Select_Set_Result += ",tb3.J301009 as tb3_J301009"
        Sql_Select_Set_Result += ",tb3.J301901 as tb3_J301901"
        Sql_Select_Set_Result += ",tb3.J301902 as tb3_J301902"
        Sql_Select_Set_Result += ",tb3.J301903 as tb3_J301903"
        Sql_Select_Set_Result += ",tb3.J301904 as tb3_J301904"
        Sql_Select_Set_Result += ",tb3.J301905 as tb3_J301905"
        Sql_Select_Set_Result += ",tb3.J301906 as tb3_J301906"
        Sql_Select_Set_Result += ",tb3.J301907 as tb3_J301907"
        Sql_Select_Set_Result += ",tb3.J301908 as tb3_J301908"
        Sql_Select_Set_Result += ",tb3.J301909 as tb3_J301909"
        ' tb4 follows the same layout as tb3, again without a group 6.
        Sql_Select_Set_Result += ",tb4.J401101 as tb4_J401101"
        Sql_Select_Set_Result += ",tb4.J401102 as tb4_J401102"
        Sql_Select_Set_Result += ",tb4.J401103 as tb4_J401103"
        Sql_Select_Set_Result += ",tb4.J401104 as tb4_J401104"
        Sql_Select_Set_Result += ",tb4.J401105 as tb4_J401105"
        Sql_Select_Set_Result += ",tb4.J401106 as tb4_J401106"
        Sql_Select_Set_Result += ",tb4.J401107 as tb4_J401107"
        Sql_Select_Set_Result += ",tb4.J401108 as tb4_J401108"
        Sql_Select_Set_Result += ",tb4.J401109 as tb4_J401109"
        Sql_Select_Set_Result += ",tb4.J401201 as tb4_J401201"
        Sql_Select_Set_Result += ",tb4.J401202 as tb4_J401202"
        Sql_Select_Set_Result += ",tb4.J401203 as tb4_J401203"
        Sql_Select_Set_Result += ",tb4.J401204 as tb4_J401204"
        Sql_Select_Set_Result += ",tb4.J401205 as tb4_J401205"
        Sql_Select_Set_Result += ",tb4.J401206 as tb4_J401206"
        Sql_Select_Set_Result += ",tb4.J401207 as tb4_J401207"
        Sql_Select_Set_Result += ",tb4.J401208 as tb4_J401208"
        Sql_Select_Set_Result += ",tb4.J401209 as tb4_J401209"
        Sql_Select_Set_Result += ",tb4.J401301 as tb4_J401301"
        Sql_Select_Set_Result += ",tb4.J401302 as tb4_J401302"
        Sql_Select_Set_Result += ",tb4.J401303 as tb4_J401303"
        Sql_Select_Set_Result += ",tb4.J401304 as tb4_J401304"
        Sql_Select_Set_Result += ",tb4.J401305 as tb4_J401305"
        Sql_Select_Set_Result += ",tb4.J401306 as tb4_J401306"
        Sql_Select_Set_Result += ",tb4.J401307 as tb4_J401307"
        Sql_Select_Set_Result += ",tb4.J401308 as tb4_J401308"
        Sql_Select_Set_Result += ",tb4.J401309 as tb4_J401309"
        Sql_Select_Set_Result += ",tb4.J401401 as tb4_J401401"
        Sql_Select_Set_Result += ",tb4.J401402 as tb4_J401402"
        Sql_Select_Set_Result += ",tb4.J401403 as tb4_J401403"
        Sql_Select_Set_Result += ",tb4.J401404 as tb4_J401404"
        Sql_Select_Set_Result += ",tb4.J401405 as tb4_J401405"
        Sql_Select_Set_Result += ",tb4.J401406 as tb4_J401406"
        Sql_Select_Set_Result += ",tb4.J401407 as tb4_J401407"
        Sql_Select_Set_Result += ",tb4.J401408 as tb4_J401408"
        Sql_Select_Set_Result += ",tb4.J401409 as tb4_J401409"
        Sql_Select_Set_Result += ",tb4.J401501 as tb4_J401501"
        Sql_Select_Set_Result += ",tb4.J401502 as tb4_J401502"
        Sql_Select_Set_Result += ",tb4.J401503 as tb4_J401503"
        Sql_Select_Set_Result += ",tb4.J401504 as tb4_J401504"
        Sql_Select_Set_Result += ",tb4.J401505 as tb4_J401505"
        Sql_Select_Set_Result += ",tb4.J401506 as tb4_J401506"
        Sql_Select_Set_Result += ",tb4.J401507 as tb4_J401507"
        Sql_Select_Set_Result += ",tb4.J401508 as tb4_J401508"
        Sql_Select_Set_Result += ",tb4.J401509 as tb4_J401509"
        Sql_Select_Set_Result += ",tb4.J401701 as tb4_J401701"
        Sql_Select_Set_Result += ",tb4.J401702 as tb4_J401702"
        Sql_Select_Set_Result += ",tb4.J401703 as tb4_J401703"
        Sql_Select_Set_Result += ",tb4.J401704 as tb4_J401704"
        Sql_Select_Set_Result += ",tb4.J401705 as tb4_J401705"
        Sql_Select_Set_Result += ",tb4.J401706 as tb4_J401706"
        Sql_Select_Set_Result += ",tb4.J401707 as tb4_J401707"
        Sql_Select_Set_Result += ",tb4.J401708 as tb4_J401708"
        Sql_Select_Set_Result += ",tb4.J401709 as tb4_J401709"
        Sql_Select_Set_Result += ",tb4.J401801 as tb4_J401801"
        Sql_Select_Set_Result += ",tb4.J401802 as tb4_J401802"
        Sql_Select_Set_Result += ",tb4.J401803 as tb4_J401803"
        Sql_Select_Set_Result += ",tb4.J401804 as tb4_J401804"
        Sql_Select_Set_Result += ",tb4.J401805 as tb4_J401805"
        Sql_Select_Set_Result += ",tb4.J401806 as tb4_J401806"
        Sql_Select_Set_Result += ",tb4.J401807 as tb4_J401807"
        Sql_Select_Set_Result += ",tb4.J401808 as tb4_J401808"
        Sql_Select_Set_Result += ",tb4.J401809 as tb4_J401809"
        Sql_Select_Set_Result += ",tb4.J401001 as tb4_J401001"
        Sql_Select_Set_Result += ",tb4.J401002 as tb4_J401002"
        Sql_Select_Set_Result += ",tb4.J401003 as tb4_J401003"
        Sql_Select_Set_Result += ",tb4.J401004 as tb4_J401004"
        Sql_Select_Set_Result += ",tb4.J401005 as tb4_J401005"
        Sql_Select_Set_Result += ",tb4.J401006 as tb4_J401006"
        Sql_Select_Set_Result += ",tb4.J401007 as tb4_J401007"
        Sql_Select_Set_Result += ",tb4.J401008 as tb4_J401008"
        Sql_Select_Set_Result += ",tb4.J401009 as tb4_J401009"
        Sql_Select_Set_Result += ",tb4.J401901 as tb4_J401901"
        Sql_Select_Set_Result += ",tb4.J401902 as tb4_J401902"
        Sql_Select_Set_Result += ",tb4.J401903 as tb4_J401903"
        Sql_Select_Set_Result += ",tb4.J401904 as tb4_J401904"
        Sql_Select_Set_Result += ",tb4.J401905 as tb4_J401905"
        Sql_Select_Set_Result += ",tb4.J401906 as tb4_J401906"
        Sql_Select_Set_Result += ",tb4.J401907 as tb4_J401907"
        Sql_Select_Set_Result += ",tb4.J401908 as tb4_J401908"
        Sql_Select_Set_Result += ",tb4.J401909 as tb4_J401909"
        '内訳書用
        Sql_Select_Set_Result += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Like the HNAME lookup before it, each of these is a correlated scalar subquery on
        ' JISY09F12 keyed by the row's NENDO, TCD and HCD. It yields NULL when no row matches, and
        ' the database rejects the whole statement if more than one row matches, so that table
        ' must hold at most one row per key.
        Sql_Select_Set_Result += ",(select J1501 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1501"
        Sql_Select_Set_Result += ",(select J1502 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1502"
        Sql_Select_Set_Result += ",(select J1503 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1503"
        Sql_Select_Set_Result += ",(select J1504 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1504"
        Sql_Select_Set_Result += ",(select J1505 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1505"
        Sql_Select_Set_Result += ",(select J1506 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1506"
        ' Item 07 is not selected for the J1 and J2 series, and items 06 and 07 are not selected
        ' for J3 and J4; J0151 closes the list.
        Sql_Select_Set_Result += ",(select J1508 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1508"
        Sql_Select_Set_Result += ",(select J1509 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1509"
        Sql_Select_Set_Result += ",(select J2501 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2501"
        Sql_Select_Set_Result += ",(select J2502 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2502"
        Sql_Select_Set_Result += ",(select J2503 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2503"
        Sql_Select_Set_Result += ",(select J2504 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2504"
        Sql_Select_Set_Result += ",(select J2505 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2505"
        Sql_Select_Set_Result += ",(select J2506 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2506"
        Sql_Select_Set_Result += ",(select J2508 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2508"
        Sql_Select_Set_Result += ",(select J2509 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2509"
        Sql_Select_Set_Result += ",(select J3501 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3501"
        Sql_Select_Set_Result += ",(select J3502 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3502"
        Sql_Select_Set_Result += ",(select J3503 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3503"
        Sql_Select_Set_Result += ",(select J3504 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3504"
        Sql_Select_Set_Result += ",(select J3505 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3505"
        Sql_Select_Set_Result += ",(select J3508 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3508"
        Sql_Select_Set_Result += ",(select J3509 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3509"
        Sql_Select_Set_Result += ",(select J4501 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4501"
        Sql_Select_Set_Result += ",(select J4502 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4502"
        Sql_Select_Set_Result += ",(select J4503 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4503"
        Sql_Select_Set_Result += ",(select J4504 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4504"
        Sql_Select_Set_Result += ",(select J4505 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4505"
        Sql_Select_Set_Result += ",(select J4508 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4508"
        Sql_Select_Set_Result += ",(select J4509 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4509"
        Sql_Select_Set_Result += ",(select J0151 from JISY09F12 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J0151"
        '和暦年
        Sql_Select_Set_Result += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' The year labels are computed in Visual Basic, not in SQL, and embedded as quoted string
        ' literals, so every result row carries the same values. DateAdd with "yyyy" shifts gﾈﾝﾄﾞ
        ' by whole years: Wareki1 to Wareki5 are one to five years later. Spaces are stripped from
        ' each GetWareki result before it is quoted.
        Sql_Select_Set_Result += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set_Result += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql_Select_Set_Result += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql_Select_Set_Result += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql_Select_Set_Result += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' The Wareki01 to Wareki05 series goes the other way, one to five years before gﾈﾝﾄﾞ.
        Sql_Select_Set_Result += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set_Result += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set_Result += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql_Select_Set_Result += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql_Select_Set_Result += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        ' hm1 and tm1 come from left joins, so these names are NULL for a row whose prefecture or
        ' insurer has no master entry, and the row itself is still returned.
        Sql_Select_Set_Result += ", hm1.TNM as hm1_TNM"
        Sql_Select_Set_Result += ", hm1.HNM as hm1_HNM"
        Sql_Select_Set_Result += ", tm1.TNM as tm1_TNM"
        ' Chooses the insurer number to print: oldhcd when it is above zero, otherwise hcd, each
        ' as three zero-padded digits, with FM suppressing the leading blank to_char would
        ' otherwise add. Example: oldhcd 7 gives "007"; oldhcd 0 with hcd 123 gives "123". A NULL
        ' oldhcd fails the > 0 test and falls back to hcd.
        Sql_Select_Set_Result += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' jm1 is a subquery that groups by every column it selects, which leaves distinct rows,
        ' and it is joined only where DIV is 'J'. If one key has more than one distinct status
        ' row, that insurer appears once per status row; with none, these columns are NULL.
        Sql_Select_Set_Result += ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set_Result += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is turned into 24-hour text, so the report receives a fixed HH:MM:SS
        ' string rather than a time value.
        Sql_Select_Set_Result += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 supply the era row whose date range covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki
        ' respectively.
        Sql_Select_Set_Result += ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set_Result += ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set_Result += ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set_Result += ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set_Result += ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set_Result += ", gm3.SDATE as gm3_SDATE"

        ' stuki is three months before gﾈﾝｹﾞﾂ for insurer numbers 0, 1 to 299 and 999, and two
        ' months before otherwise. Visual Basic's And binds tighter than Or, so the test reads (n
        ' >= 1 And n <= 299) Or n = 0 Or n = 999. Example: with gﾈﾝｹﾞﾂ 2021-03-01, insurer 150
        ' gives 2020-12-01 and insurer 300 gives 2021-01-01. IIf evaluates both DateAdd calls and
        ' returns Object, which is converted to DateTime on assignment. The selected insurer fixes
        ' this single value for every row of the result.
        Dim stuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is concatenated in its default string form, which follows the server's culture
        ' settings, so the report receives it as text; the gm3 join below uses the yyyyMMdd form
        ' instead.
        Sql_Select_Set_Result += ",'" & stuki & "' as stuki"

        '--INNER JOIN----------------------------------------   
        Sql_Select_Set_Result += " from JISYFINP1 as tb1"
        ' These are inner joins, so a row appears only when all four tables have a row for the
        ' same NENDO, TCD and HCD; an insurer missing from any one of them is left out of the
        ' report.
        Sql_Select_Set_Result += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        Sql_Select_Set_Result += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        Sql_Select_Set_Result += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        '--LEFT JOIN 保険者マスタ----------------------------------------
        Sql_Select_Set_Result += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        '--LEFT JOIN 都道府県ﾏｽﾀ----------------------------------------
        Sql_Select_Set_Result += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        '--LEFT JOIN 状況F----------------------------------------
        Sql_Select_Set_Result += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='" & "J" & "'"
        '--LEFT JOIN 元号マスタ----------------------------------------
        Sql_Select_Set_Result += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' The era joins compare eight-digit yyyyMMdd strings with SDATE and EDATE. If no era range
        ' contains the date, the gm columns are NULL; if two ranges overlap at that date, every
        ' result row is repeated once per matching era.
        Sql_Select_Set_Result += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 is looked up with stuki, so the two- or three-month choice above also decides which
        ' era row is returned here.
        Sql_Select_Set_Result += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        '----WHERE-----
        Sql_Select_Set_Result += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' The filter uses only fiscal year and prefecture, so every insurer of the prefecture
        ' comes back, not only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gﾈﾝﾄﾞ goes into the NENDO literal in its default Date
        ' string form, unlike the yyyyMMdd form used for the era joins, so the database must
        ' accept that form.
        Sql_Select_Set_Result += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows are ordered by the stored hcd, not by the oldhcd-based number shown in hm1_hcd, so
        ' the printed numbers need not appear in ascending order.
        Sql_Select_Set_Result += " order by tb1.hcd"
        Sql_Select_Set_Result += ";"

        Return Sql_Select_Set_Result

    End Function

    ''' <summary>
    ''' Writes an inline script that shows pMsg1 and pMsg2 on two lines of a browser alert.
    ''' JavaScriptStringEncode escapes quotes, backslashes and control characters, so a message with
    ''' an apostrophe cannot end the JavaScript string early. The "\n" between the two parts is a
    ''' literal backslash and n in Visual Basic and becomes a line break only inside the JavaScript
    ''' string.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim msg As String
        msg = "<script language=javascript>"
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"
        ' When called from Page_Load, the script is written before the page renders its markup, so
        ' it comes at the start of the response and the alert shows as the page loads.
        Response.Write(msg)

    End Sub

End Class
