' Serves each request as a PDF. Page_Load copies the selection held in the session's Param struct
' into page fields, Sql_Select_Set turns those fields into a single SELECT over the four JISYFINP
' tables and their lookups, and the result is bound to a local report and rendered. The fields are
' the only state the two methods share, so they must be filled before Sql_Select_Set is called.
' The query text is built before the Try, while connecting, querying, rendering and writing all
' sit inside it, with Disconnect in Finally. A failure inside the Try reaches the browser through
' JMsgBox as an alert instead of a PDF.
Imports System.IO.Compression
Imports Microsoft.Reporting.WebForms

''' <summary>
''' This page reads the session's selection, queries one fiscal year's figures for every insurer in
''' the prefecture, renders J070112F印.rdlc to PDF and writes the PDF straight to the response.
''' </summary>
Public Class J070112F印
    Inherits System.Web.UI.Page

    Dim guserid As String
    ''' <summary>
    ''' Prefecture number. It becomes the TCD filter of the query and the two-digit prefecture part
    ''' of gchkkey.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Insurer number from the session. The query does not filter on it, since it returns every
    ''' insurer of the prefecture; here it only decides the month step for dt1 in Sql_Select_Set and
    ''' fills the three-digit insurer part of gchkkey.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Selected year-month. It is the base date for dt1, two or three months earlier, the date
    ''' whose era gm2 looks up, and the yyyyMM part of gchkkey.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Fiscal-year date. It filters tb1.NENDO, anchors the eleven Wareki labels, picks the gm1 era
    ''' and supplies the yyyy part of gchkkey.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Division number; in this page it reaches only gchkkey, as two digits.
    ''' </summary>
    Dim gdiv As Integer
    Dim gmenu As String
    'UPDATE用
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    ''' <summary>
    ''' Form code. Sql_Select_Set uses it both as the KBN key of every JISY08KF712 subquery and to
    ''' choose the printed form title, so one value drives the figures and the heading together.
    ''' </summary>
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    ''' <summary>
    ''' A VB array declared with 8 holds indexes 0 through 8, so nine slots.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Helper object; this page calls only its GetWareki, to turn dates into era labels for the
    ''' query.
    ''' </summary>
    Dim cm As ClsCommon = New ClsCommon()
    ''' <summary>
    ''' Overwritten from Session("Param") at the start of each load, before any field is read from
    ''' it.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect with only a URL ends the request, so nothing below runs without a
        ' session Param.
        If Session("Param") Is Nothing Then Response.Redirect("../KLKYO/login.aspx?mode=timeout") Else pm = CType(Session("Param"), ClsCommon.Param_Struct)

        ' Every g field is taken from pm here, before Sql_Select_Set runs, because that method
        ' reads these fields rather than taking parameters.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        'UPDATE用
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' The check key joins year, month, prefecture, insurer and division with fixed widths. For
        ' example, gﾈﾝﾄﾞ 2023-04-01, gﾈﾝｹﾞﾂ 2024-03-01, prefecture 13, insurer 5 and div 1 give
        ' "2023"+"202403"+"13"+"005"+"01" = "20232024031300501". A value wider than its width is
        ' not cut, so the key gets longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The rdlc file is expected in the application's physical root folder.
        Dim map As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        ' Created outside the Try so that the Finally block can call Disconnect on it, whichever
        ' step fails.
        Dim odbc As New OdbcDbIf
        ' This empty DataSet is replaced by the one ExecuteSql3 returns; the report is bound to
        ' that result's first table, not to this instance.
        Dim odbcDs As New DataSet("DataSet1")
        Dim rptDs1 As New ReportDataSource

        Dim Sql_Select As String
        ' The statement is built before the Try, so any exception raised while building it lies
        ' outside the Catch blocks and is not reported through JMsgBox.
        Sql_Select = Sql_Select_Set()

        ' Everything from connecting to writing the PDF sits in this Try. The two Catch blocks
        ' separate the normal stop caused by Response.End from real failures.
        Try
            ' The connection opens only after the SQL text is complete; from here on, Finally
            ' disconnects it whatever happens.
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The whole statement runs in one call, and the returned DataSet's first table holds
            ' the joined rows ordered by hcd.
            odbcDs = odbc.ExecuteSql3(Sql_Select, -1)
            'Report設定
            ReportViewer1.Reset()
            ' Reset above clears the previous report definition and data sources. As a result, the
            ' path set here and the single source added below are the only ones the render sees.
            ReportViewer1.LocalReport.ReportPath = map & "J070112F印.rdlc"
            ' This name must equal the dataset name defined in the rdlc, or rendering fails.
            rptDs1.Name = "DataSet1"
            ' The column aliases built in Sql_Select_Set must match the field names of the rdlc
            ' dataset. Only the first table of the result is bound.
            rptDs1.Value = odbcDs.Tables(0)

            'データセット追加
            ReportViewer1.LocalReport.DataSources.Add(rptDs1)

            'PDF出力
            Dim bytes() As Byte
            ' Passing Nothing uses the default PDF device settings and discards the MIME type,
            ' encoding, extension, stream and warning outputs.
            bytes = ReportViewer1.LocalReport.Render(
                "PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The content type is set only after Render has returned, so a rendering failure
            ' leaves the response as ordinary HTML carrying the alert. No Content-Disposition
            ' header is added, so the browser chooses how to show the PDF.
            Response.ContentType = "Application/pdf"
            ' BinaryWrite appends the rendered bytes to the response as they are, with no text
            ' encoding applied.
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException to stop the request. The first Catch
            ' absorbs it so the finished PDF is not followed by an error alert.
            Response.End()

            odbcDs.Dispose()
            rptDs1 = Nothing
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure reaches the browser as an alert in place of the PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Finally runs on every path, including the ThreadAbortException from Response.End.
            ' The connection is therefore closed after the PDF has been sent and also after an
            ' alert.
            odbc.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' This builds one statement returning a row per insurer of the selected prefecture and fiscal
    ''' year. The row holds the four JISYFINP tables' figures, the JISY08KF712 figures for the form
    ''' code, era labels, master names, status and the form title.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sql As String = ""
        ' Quotes are doubled so that a quote in gskbn1 stays inside the KBN literal of every
        ' subquery below.
        Dim kbn As String = Replace(gskbn1, "'", "''")

        ' Every selected column carries an alias made of its table prefix plus the column name,
        ' such as tb2_J201101. This keeps the four JISYFINP tables' columns distinct and lets the
        ' rdlc address each one by name.
        sql = "select "
       
		'テーブル１用 fromは小さいテーブルから指定
		sql = sql & " tb1.TCD as tb1_TCD"
		' Keys come from tb1 alone. The joins force tb2, tb3 and tb4 to share the same NENDO, TCD
		' and HCD, so repeating their keys would add nothing.
		sql = sql & ",tb1.HCD as tb1_HCD"
		sql = sql & ",tb1.NENDO as tb1_NENDO"
		' Figure columns follow one pattern: J, a table digit, 01, a group digit and a two-digit
		' item from 01 to 15. tb1 selects groups 1 to 8, 0 and 9, so it contributes 10 × 15 = 150
		' figure columns.
		sql = sql & ",tb1.J101101 as tb1_J101101"
		sql = sql & ",tb1.J101102 as tb1_J101102"
		sql = sql & ",tb1.J101103 as tb1_J101103"
		sql = sql & ",tb1.J101104 as tb1_J101104"
		sql = sql & ",tb1.J101105 as tb1_J101105"
		sql = sql & ",tb1.J101106 as tb1_J101106"
		sql = sql & ",tb1.J101107 as tb1_J101107"
		sql = sql & ",tb1.J101108 as tb1_J101108"
		sql = sql & ",tb1.J101109 as tb1_J101109"
		sql = sql & ",tb1.J101110 as tb1_J101110"
		sql = sql & ",tb1.J101111 as tb1_J101111"
		sql = sql & ",tb1.J101112 as tb1_J101112"
		sql = sql & ",tb1.J101113 as tb1_J101113"
		sql = sql & ",tb1.J101114 as tb1_J101114"
		sql = sql & ",tb1.J101115 as tb1_J101115"
		sql = sql & ",tb1.J101201 as tb1_J101201"
		sql = sql & ",tb1.J101202 as tb1_J101202"
		sql = sql & ",tb1.J101203 as tb1_J101203"
		sql = sql & ",tb1.J101204 as tb1_J101204"
		sql = sql & ",tb1.J101205 as tb1_J101205"
		sql = sql & ",tb1.J101206 as tb1_J101206"
		sql = sql & ",tb1.J101207 as tb1_J101207"
		sql = sql & ",tb1.J101208 as tb1_J101208"
		sql = sql & ",tb1.J101209 as tb1_J101209"
		sql = sql & ",tb1.J101210 as tb1_J101210"
		sql = sql & ",tb1.J101211 as tb1_J101211"
		sql = sql & ",tb1.J101212 as tb1_J101212"
		sql = sql & ",tb1.J101213 as tb1_J101213"
		sql = sql & ",tb1.J101214 as tb1_J101214"
		sql = sql & ",tb1.J101215 as tb1_J101215"
		sql = sql & ",tb1.J101301 as tb1_J101301"
		sql = sql & ",tb1.J101302 as tb1_J101302"
		sql = sql & ",tb1.J101303 as tb1_J101303"
		sql = sql & ",tb1.J101304 as tb1_J101304"
		sql = sql & ",tb1.J101305 as tb1_J101305"
		sql = sql & ",tb1.J101306 as tb1_J101306"
		sql = sql & ",tb1.J101307 as tb1_J101307"
		sql = sql & ",tb1.J101308 as tb1_J101308"
		sql = sql & ",tb1.J101309 as tb1_J101309"
		sql = sql & ",tb1.J101310 as tb1_J101310"
		sql = sql & ",tb1.J101311 as tb1_J101311"
		sql = sql & ",tb1.J101312 as tb1_J101312"
		sql = sql & ",tb1.J101313 as tb1_J101313"
		sql = sql & ",tb1.J101314 as tb1_J101314"
		sql = sql & ",tb1.J101315 as tb1_J101315"
		sql = sql & ",tb1.J101401 as tb1_J101401"
		sql = sql & ",tb1.J101402 as tb1_J101402"
		sql = sql & ",tb1.J101403 as tb1_J101403"
		sql = sql & ",tb1.J101404 as tb1_J101404"
		sql = sql & ",tb1.J101405 as tb1_J101405"
		sql = sql & ",tb1.J101406 as tb1_J101406"
		sql = sql & ",tb1.J101407 as tb1_J101407"
		sql = sql & ",tb1.J101408 as tb1_J101408"
		sql = sql & ",tb1.J101409 as tb1_J101409"
		sql = sql & ",tb1.J101410 as tb1_J101410"
		sql = sql & ",tb1.J101411 as tb1_J101411"
		sql = sql & ",tb1.J101412 as tb1_J101412"
		sql = sql & ",tb1.J101413 as tb1_J101413"
		sql = sql & ",tb1.J101414 as tb1_J101414"
		sql = sql & ",tb1.J101415 as tb1_J101415"
		sql = sql & ",tb1.J101501 as tb1_J101501"
		sql = sql & ",tb1.J101502 as tb1_J101502"
		sql = sql & ",tb1.J101503 as tb1_J101503"
		sql = sql & ",tb1.J101504 as tb1_J101504"
		sql = sql & ",tb1.J101505 as tb1_J101505"
		sql = sql & ",tb1.J101506 as tb1_J101506"
		sql = sql & ",tb1.J101507 as tb1_J101507"
		sql = sql & ",tb1.J101508 as tb1_J101508"
		sql = sql & ",tb1.J101509 as tb1_J101509"
		sql = sql & ",tb1.J101510 as tb1_J101510"
		sql = sql & ",tb1.J101511 as tb1_J101511"
		sql = sql & ",tb1.J101512 as tb1_J101512"
		sql = sql & ",tb1.J101513 as tb1_J101513"
		sql = sql & ",tb1.J101514 as tb1_J101514"
		sql = sql & ",tb1.J101515 as tb1_J101515"
		sql = sql & ",tb1.J101601 as tb1_J101601"
		sql = sql & ",tb1.J101602 as tb1_J101602"
		sql = sql & ",tb1.J101603 as tb1_J101603"
		sql = sql & ",tb1.J101604 as tb1_J101604"
		sql = sql & ",tb1.J101605 as tb1_J101605"
		sql = sql & ",tb1.J101606 as tb1_J101606"
		sql = sql & ",tb1.J101607 as tb1_J101607"
		sql = sql & ",tb1.J101608 as tb1_J101608"
		sql = sql & ",tb1.J101609 as tb1_J101609"
		sql = sql & ",tb1.J101610 as tb1_J101610"
		sql = sql & ",tb1.J101611 as tb1_J101611"
		sql = sql & ",tb1.J101612 as tb1_J101612"
		sql = sql & ",tb1.J101613 as tb1_J101613"
		sql = sql & ",tb1.J101614 as tb1_J101614"
		sql = sql & ",tb1.J101615 as tb1_J101615"
		sql = sql & ",tb1.J101701 as tb1_J101701"
		sql = sql & ",tb1.J101702 as tb1_J101702"
		sql = sql & ",tb1.J101703 as tb1_J101703"
		sql = sql & ",tb1.J101704 as tb1_J101704"
		sql = sql & ",tb1.J101705 as tb1_J101705"
		sql = sql & ",tb1.J101706 as tb1_J101706"
		sql = sql & ",tb1.J101707 as tb1_J101707"
		sql = sql & ",tb1.J101708 as tb1_J101708"
		sql = sql & ",tb1.J101709 as tb1_J101709"
		sql = sql & ",tb1.J101710 as tb1_J101710"
		sql = sql & ",tb1.J101711 as tb1_J101711"
		sql = sql & ",tb1.J101712 as tb1_J101712"
		sql = sql & ",tb1.J101713 as tb1_J101713"
		sql = sql & ",tb1.J101714 as tb1_J101714"
		sql = sql & ",tb1.J101715 as tb1_J101715"
		sql = sql & ",tb1.J101801 as tb1_J101801"
		sql = sql & ",tb1.J101802 as tb1_J101802"
		sql = sql & ",tb1.J101803 as tb1_J101803"
		sql = sql & ",tb1.J101804 as tb1_J101804"
		sql = sql & ",tb1.J101805 as tb1_J101805"
		sql = sql & ",tb1.J101806 as tb1_J101806"
		sql = sql & ",tb1.J101807 as tb1_J101807"
		sql = sql & ",tb1.J101808 as tb1_J101808"
		sql = sql & ",tb1.J101809 as tb1_J101809"
		sql = sql & ",tb1.J101810 as tb1_J101810"
		sql = sql & ",tb1.J101811 as tb1_J101811"
		sql = sql & ",tb1.J101812 as tb1_J101812"
		sql = sql & ",tb1.J101813 as tb1_J101813"
		sql = sql & ",tb1.J101814 as tb1_J101814"
		sql = sql & ",tb1.J101815 as tb1_J101815"
		' The 0 group is listed between groups 8 and 9. Select-list order does not matter to the
		' report, which binds fields by alias.
		sql = sql & ",tb1.J101001 as tb1_J101001"
		sql = sql & ",tb1.J101002 as tb1_J101002"
		sql = sql & ",tb1.J101003 as tb1_J101003"
		sql = sql & ",tb1.J101004 as tb1_J101004"
		sql = sql & ",tb1.J101005 as tb1_J101005"
		sql = sql & ",tb1.J101006 as tb1_J101006"
		sql = sql & ",tb1.J101007 as tb1_J101007"
		sql = sql & ",tb1.J101008 as tb1_J101008"
		sql = sql & ",tb1.J101009 as tb1_J101009"
		sql = sql & ",tb1.J101010 as tb1_J101010"
		sql = sql & ",tb1.J101011 as tb1_J101011"
		sql = sql & ",tb1.J101012 as tb1_J101012"
		sql = sql & ",tb1.J101013 as tb1_J101013"
		sql = sql & ",tb1.J101014 as tb1_J101014"
		sql = sql & ",tb1.J101015 as tb1_J101015"
		sql = sql & ",tb1.J101901 as tb1_J101901"
		sql = sql & ",tb1.J101902 as tb1_J101902"
		sql = sql & ",tb1.J101903 as tb1_J101903"
		sql = sql & ",tb1.J101904 as tb1_J101904"
		sql = sql & ",tb1.J101905 as tb1_J101905"
		sql = sql & ",tb1.J101906 as tb1_J101906"
		sql = sql & ",tb1.J101907 as tb1_J101907"
		sql = sql & ",tb1.J101908 as tb1_J101908"
		sql = sql & ",tb1.J101909 as tb1_J101909"
		sql = sql & ",tb1.J101910 as tb1_J101910"
		sql = sql & ",tb1.J101911 as tb1_J101911"
		sql = sql & ",tb1.J101912 as tb1_J101912"
		sql = sql & ",tb1.J101913 as tb1_J101913"
		sql = sql & ",tb1.J101914 as tb1_J101914"
		sql = sql & ",tb1.J101915 as tb1_J101915"
		' tb2 repeats tb1's layout with table digit 2: the same ten groups of fifteen items,
		' another 150 columns.
		sql = sql & ",tb2.J201101 as tb2_J201101"
		sql = sql & ",tb2.J201102 as tb2_J201102"
		sql = sql & ",tb2.J201103 as tb2_J201103"
		sql = sql & ",tb2.J201104 as tb2_J201104"
		sql = sql & ",tb2.J201105 as tb2_J201105"
		sql = sql & ",tb2.J201106 as tb2_J201106"
		sql = sql & ",tb2.J201107 as tb2_J201107"
		sql = sql & ",tb2.J201108 as tb2_J201108"
		sql = sql & ",tb2.J201109 as tb2_J201109"
		sql = sql & ",tb2.J201110 as tb2_J201110"
		sql = sql & ",tb2.J201111 as tb2_J201111"
		sql = sql & ",tb2.J201112 as tb2_J201112"
		sql = sql & ",tb2.J201113 as tb2_J201113"
		sql = sql & ",tb2.J201114 as tb2_J201114"
		sql = sql & ",tb2.J201115 as tb2_J201115"
		sql = sql & ",tb2.J201201 as tb2_J201201"
		sql = sql & ",tb2.J201202 as tb2_J201202"
		sql = sql & ",tb2.J201203 as tb2_J201203"
		sql = sql & ",tb2.J201204 as tb2_J201204"
		sql = sql & ",tb2.J201205 as tb2_J201205"
		sql = sql & ",tb2.J201206 as tb2_J201206"
		sql = sql & ",tb2.J201207 as tb2_J201207"
		sql = sql & ",tb2.J201208 as tb2_J201208"
		sql = sql & ",tb2.J201209 as tb2_J201209"
		sql = sql & ",tb2.J201210 as tb2_J201210"
		sql = sql & ",tb2.J201211 as tb2_J201211"
		sql = sql & ",tb2.J201212 as tb2_J201212"
		sql = sql & ",tb2.J201213 as tb2_J201213"
		sql = sql & ",tb2.J201214 as tb2_J201214"
		sql = sql & ",tb2.J201215 as tb2_J201215"
		sql = sql & ",tb2.J201301 as tb2_J201301"
		sql = sql & ",tb2.J201302 as tb2_J201302"
		sql = sql & ",tb2.J201303 as tb2_J201303"
		sql = sql & ",tb2.J201304 as tb2_J201304"
		sql = sql & ",tb2.J201305 as tb2_J201305"
		sql = sql & ",tb2.J201306 as tb2_J201306"
		sql = sql & ",tb2.J201307 as tb2_J201307"
		sql = sql & ",tb2.J201308 as tb2_J201308"
		sql = sql & ",tb2.J201309 as tb2_J201309"
		sql = sql & ",tb2.J201310 as tb2_J201310"
		sql = sql & ",tb2.J201311 as tb2_J201311"
		sql = sql & ",tb2.J201312 as tb2_J201312"
		sql = sql & ",tb2.J201313 as tb2_J201313"
		sql = sql & ",tb2.J201314 as tb2_J201314"
		sql = sql & ",tb2.J201315 as tb2_J201315"
		sql = sql & ",tb2.J201401 as tb2_J201401"
		sql = sql & ",tb2.J201402 as tb2_J201402"
		sql = sql & ",tb2.J201403 as tb2_J201403"
		sql = sql & ",tb2.J201404 as tb2_J201404"
		sql = sql & ",tb2.J201405 as tb2_J201405"
		sql = sql & ",tb2.J201406 as tb2_J201406"
		sql = sql & ",tb2.J201407 as tb2_J201407"
		sql = sql & ",tb2.J201408 as tb2_J201408"
		sql = sql & ",tb2.J201409 as tb2_J201409"
		sql = sql & ",tb2.J201410 as tb2_J201410"
		sql = sql & ",tb2.J201411 as tb2_J201411"
		sql = sql & ",tb2.J201412 as tb2_J201412"
		sql = sql & ",tb2.J201413 as tb2_J201413"
		sql = sql & ",tb2.J201414 as tb2_J201414"
		sql = sql & ",tb2.J201415 as tb2_J201415"
		sql = sql & ",tb2.J201501 as tb2_J201501"
		sql = sql & ",tb2.J201502 as tb2_J201502"
		sql = sql & ",tb2.J201503 as tb2_J201503"
		sql = sql & ",tb2.J201504 as tb2_J201504"
		sql = sql & ",tb2.J201505 as tb2_J201505"
		sql = sql & ",tb2.J201506 as tb2_J201506"
		sql = sql & ",tb2.J201507 as tb2_J201507"
		sql = sql & ",tb2.J201508 as tb2_J201508"
		sql = sql & ",tb2.J201509 as tb2_J201509"
		sql = sql & ",tb2.J201510 as tb2_J201510"
		sql = sql & ",tb2.J201511 as tb2_J201511"
		sql = sql & ",tb2.J201512 as tb2_J201512"
		sql = sql & ",tb2.J201513 as tb2_J201513"
		sql = sql & ",tb2.J201514 as tb2_J201514"
		sql = sql & ",tb2.J201515 as tb2_J201515"
		sql = sql & ",tb2.J201601 as tb2_J201601"
		sql = sql & ",tb2.J201602 as tb2_J201602"
		sql = sql & ",tb2.J201603 as tb2_J201603"
		sql = sql & ",tb2.J201604 as tb2_J201604"
		sql = sql & ",tb2.J201605 as tb2_J201605"
		sql = sql & ",tb2.J201606 as tb2_J201606"
		sql = sql & ",tb2.J201607 as tb2_J201607"
		sql = sql & ",tb2.J201608 as tb2_J201608"
		sql = sql & ",tb2.J201609 as tb2_J201609"
		sql = sql & ",tb2.J201610 as tb2_J201610"
		sql = sql & ",tb2.J201611 as tb2_J201611"
		sql = sql & ",tb2.J201612 as tb2_J201612"
		sql = sql & ",tb2.J201613 as tb2_J201613"
		sql = sql & ",tb2.J201614 as tb2_J201614"
		sql = sql & ",tb2.J201615 as tb2_J201615"
		sql = sql & ",tb2.J201701 as tb2_J201701"
		sql = sql & ",tb2.J201702 as tb2_J201702"
		sql = sql & ",tb2.J201703 as tb2_J201703"
		sql = sql & ",tb2.J201704 as tb2_J201704"
		sql = sql & ",tb2.J201705 as tb2_J201705"
		sql = sql & ",tb2.J201706 as tb2_J201706"
		sql = sql & ",tb2.J201707 as tb2_J201707"
		sql = sql & ",tb2.J201708 as tb2_J201708"
		sql = sql & ",tb2.J201709 as tb2_J201709"
		sql = sql & ",tb2.J201710 as tb2_J201710"
		sql = sql & ",tb2.J201711 as tb2_J201711"
		sql = sql & ",tb2.J201712 as tb2_J201712"
		sql = sql & ",tb2.J201713 as tb2_J201713"
		sql = sql & ",tb2.J201714 as tb2_J201714"
		sql = sql & ",tb2.J201715 as tb2_J201715"
		sql = sql & ",tb2.J201801 as tb2_J201801"
		sql = sql & ",tb2.J201802 as tb2_J201802"
		sql = sql & ",tb2.J201803 as tb2_J201803"
		sql = sql & ",tb2.J201804 as tb2_J201804"
		sql = sql & ",tb2.J201805 as tb2_J201805"
		sql = sql & ",tb2.J201806 as tb2_J201806"
		sql = sql & ",tb2.J201807 as tb2_J201807"
		sql = sql & ",tb2.J201808 as tb2_J201808"
		sql = sql & ",tb2.J201809 as tb2_J201809"
		sql = sql & ",tb2.J201810 as tb2_J201810"
		sql = sql & ",tb2.J201811 as tb2_J201811"
		sql = sql & ",tb2.J201812 as tb2_J201812"
		sql = sql & ",tb2.J201813 as tb2_J201813"
		sql = sql & ",tb2.J201814 as tb2_J201814"
		sql = sql & ",tb2.J201815 as tb2_J201815"
		sql = sql & ",tb2.J201001 as tb2_J201001"
		sql = sql & ",tb2.J201002 as tb2_J201002"
		sql = sql & ",tb2.J201003 as tb2_J201003"
		sql = sql & ",tb2.J201004 as tb2_J201004"
		sql = sql & ",tb2.J201005 as tb2_J201005"
		sql = sql & ",tb2.J201006 as tb2_J201006"
		sql = sql & ",tb2.J201007 as tb2_J201007"
		sql = sql & ",tb2.J201008 as tb2_J201008"
		sql = sql & ",tb2.J201009 as tb2_J201009"
		sql = sql & ",tb2.J201010 as tb2_J201010"
		sql = sql & ",tb2.J201011 as tb2_J201011"
		sql = sql & ",tb2.J201012 as tb2_J201012"
		sql = sql & ",tb2.J201013 as tb2_J201013"
		sql = sql & ",tb2.J201014 as tb2_J201014"
		sql = sql & ",tb2.J201015 as tb2_J201015"
		sql = sql & ",tb2.J201901 as tb2_J201901"
		sql = sql & ",tb2.J201902 as tb2_J201902"
		sql = sql & ",tb2.J201903 as tb2_J201903"
		sql = sql & ",tb2.J201904 as tb2_J201904"
		sql = sql & ",tb2.J201905 as tb2_J201905"
		sql = sql & ",tb2.J201906 as tb2_J201906"
		sql = sql & ",tb2.J201907 as tb2_J201907"
		sql = sql & ",tb2.J201908 as tb2_J201908"
		sql = sql & ",tb2.J201909 as tb2_J201909"
		sql = sql & ",tb2.J201910 as tb2_J201910"
		sql = sql & ",tb2.J201911 as tb2_J201911"
		sql = sql & ",tb2.J201912 as tb2_J201912"
		sql = sql & ",tb2.J201913 as tb2_J201913"
		sql = sql & ",tb2.J201914 as tb2_J201914"
		sql = sql & ",tb2.J201915 as tb2_J201915"
		' tb3 takes groups 1 to 5, 7, 8, 0 and 9, nine groups of fifteen, so it adds 135 columns.
		sql = sql & ",tb3.J301101 as tb3_J301101"
		sql = sql & ",tb3.J301102 as tb3_J301102"
		sql = sql & ",tb3.J301103 as tb3_J301103"
		sql = sql & ",tb3.J301104 as tb3_J301104"
		sql = sql & ",tb3.J301105 as tb3_J301105"
		sql = sql & ",tb3.J301106 as tb3_J301106"
		sql = sql & ",tb3.J301107 as tb3_J301107"
		sql = sql & ",tb3.J301108 as tb3_J301108"
		sql = sql & ",tb3.J301109 as tb3_J301109"
		sql = sql & ",tb3.J301110 as tb3_J301110"
		sql = sql & ",tb3.J301111 as tb3_J301111"
		sql = sql & ",tb3.J301112 as tb3_J301112"
		sql = sql & ",tb3.J301113 as tb3_J301113"
		sql = sql & ",tb3.J301114 as tb3_J301114"
		sql = sql & ",tb3.J301115 as tb3_J301115"
		sql = sql & ",tb3.J301201 as tb3_J301201"
		sql = sql & ",tb3.J301202 as tb3_J301202"
		sql = sql & ",tb3.J301203 as tb3_J301203"
		sql = sql & ",tb3.J301204 as tb3_J301204"
		sql = sql & ",tb3.J301205 as tb3_J301205"
		sql = sql & ",tb3.J301206 as tb3_J301206"
		sql = sql & ",tb3.J301207 as tb3_J301207"
		sql = sql & ",tb3.J301208 as tb3_J301208"
		sql = sql & ",tb3.J301209 as tb3_J301209"
		sql = sql & ",tb3.J301210 as tb3_J301210"
		sql = sql & ",tb3.J301211 as tb3_J301211"
		sql = sql & ",tb3.J301212 as tb3_J301212"
		sql = sql & ",tb3.J301213 as tb3_J301213"
		sql = sql & ",tb3.J301214 as tb3_J301214"
		sql = sql & ",tb3.J301215 as tb3_J301215"
		sql = sql & ",tb3.J301301 as tb3_J301301"
		sql = sql & ",tb3.J301302 as tb3_J301302"
		sql = sql & ",tb3.J301303 as tb3_J301303"
		sql = sql & ",tb3.J301304 as tb3_J301304"
		sql = sql & ",tb3.J301305 as tb3_J301305"
		sql = sql & ",tb3.J301306 as tb3_J301306"
		sql = sql & ",tb3.J301307 as tb3_J301307"
		sql = sql & ",tb3.J301308 as tb3_J301308"
		sql = sql & ",tb3.J301309 as tb3_J301309"
		sql = sql & ",tb3.J301310 as tb3_J301310"
		sql = sql & ",tb3.J301311 as tb3_J301311"
		sql = sql & ",tb3.J301312 as tb3_J301312"
		sql = sql & ",tb3.J301313 as tb3_J301313"
		sql = sql & ",tb3.J301314 as tb3_J301314"
		sql = sql & ",tb3.J301315 as tb3_J301315"
		sql = sql & ",tb3.J301401 as tb3_J301401"
		sql = sql & ",tb3.J301402 as tb3_J301402"
		sql = sql & ",tb3.J301403 as tb3_J301403"
		sql = sql & ",tb3.J301404 as tb3_J301404"
		sql = sql & ",tb3.J301405 as tb3_J301405"
		sql = sql & ",tb3.J301406 as tb3_J301406"
		sql = sql & ",tb3.J301407 as tb3_J301407"
		sql = sql & ",tb3.J301408 as tb3_J301408"
		sql = sql & ",tb3.J301409 as tb3_J301409"
		sql = sql & ",tb3.J301410 as tb3_J301410"
		sql = sql & ",tb3.J301411 as tb3_J301411"
		sql = sql & ",tb3.J301412 as tb3_J301412"
		sql = sql & ",tb3.J301413 as tb3_J301413"
		sql = sql & ",tb3.J301414 as tb3_J301414"
		sql = sql & ",tb3.J301415 as tb3_J301415"
		sql = sql & ",tb3.J301501 as tb3_J301501"
		sql = sql & ",tb3.J301502 as tb3_J301502"
		sql = sql & ",tb3.J301503 as tb3_J301503"
		sql = sql & ",tb3.J301504 as tb3_J301504"
		sql = sql & ",tb3.J301505 as tb3_J301505"
		sql = sql & ",tb3.J301506 as tb3_J301506"
		sql = sql & ",tb3.J301507 as tb3_J301507"
		sql = sql & ",tb3.J301508 as tb3_J301508"
		sql = sql & ",tb3.J301509 as tb3_J301509"
		sql = sql & ",tb3.J301510 as tb3_J301510"
		sql = sql & ",tb3.J301511 as tb3_J301511"
		sql = sql & ",tb3.J301512 as tb3_J301512"
		sql = sql & ",tb3.J301513 as tb3_J301513"
		sql = sql & ",tb3.J301514 as tb3_J301514"
		sql = sql & ",tb3.J301515 as tb3_J301515"
		' tb3 and tb4 carry no 16xx group here, while tb1 and tb2 select one.
		sql = sql & ",tb3.J301701 as tb3_J301701"
		sql = sql & ",tb3.J301702 as tb3_J301702"
		sql = sql & ",tb3.J301703 as tb3_J301703"
		sql = sql & ",tb3.J301704 as tb3_J301704"
		sql = sql & ",tb3.J301705 as tb3_J301705"
		sql = sql & ",tb3.J301706 as tb3_J301706"
		sql = sql & ",tb3.J301707 as tb3_J301707"
		sql = sql & ",tb3.J301708 as tb3_J301708"
		sql = sql & ",tb3.J301709 as tb3_J301709"
		sql = sql & ",tb3.J301710 as tb3_J301710"
		sql = sql & ",tb3.J301711 as tb3_J301711"
		sql = sql & ",tb3.J301712 as tb3_J301712"
		sql = sql & ",tb3.J301713 as tb3_J301713"
		sql = sql & ",tb3.J301714 as tb3_J301714"
		sql = sql & ",tb3.J301715 as tb3_J301715"
		sql = sql & ",tb3.J301801 as tb3_J301801"
		sql = sql & ",tb3.J301802 as tb3_J301802"
		sql = sql & ",tb3.J301803 as tb3_J301803"
		sql = sql & ",tb3.J301804 as tb3_J301804"
		sql = sql & ",tb3.J301805 as tb3_J301805"
		sql = sql & ",tb3.J301806 as tb3_J301806"
		sql = sql & ",tb3.J301807 as tb3_J301807"
		sql = sql & ",tb3.J301808 as tb3_J301808"
		sql = sql & ",tb3.J301809 as tb3_J301809"
		sql = sql & ",tb3.J301810 as tb3_J301810"
		sql = sql & ",tb3.J301811 as tb3_J301811"
		sql = sql & ",tb3.J301812 as tb3_J301812"
		sql = sql & ",tb3.J301813 as tb3_J301813"
		sql = sql & ",tb3.J301814 as tb3_J301814"
		sql = sql & ",tb3.J301815 as tb3_J301815"
		sql = sql & ",tb3.J301001 as tb3_J301001"
		sql = sql & ",tb3.J301002 as tb3_J301002"
		sql = sql & ",tb3.J301003 as tb3_J301003"
		sql = sql & ",tb3.J301004 as tb3_J301004"
		sql = sql & ",tb3.J301005 as tb3_J301005"
		sql = sql & ",tb3.J301006 as tb3_J301006"
		sql = sql & ",tb3.J301007 as tb3_J301007"
		sql = sql & ",tb3.J301008 as tb3_J301008"
		sql = sql & ",tb3.J301009 as tb3_J301009"
		sql = sql & ",tb3.J301010 as tb3_J301010"
		sql = sql & ",tb3.J301011 as tb3_J301011"
		sql = sql & ",tb3.J301012 as tb3_J301012"
		sql = sql & ",tb3.J301013 as tb3_J301013"
		sql = sql & ",tb3.J301014 as tb3_J301014"
		sql = sql & ",tb3.J301015 as tb3_J301015"
		sql = sql & ",tb3.J301901 as tb3_J301901"
		sql = sql & ",tb3.J301902 as tb3_J301902"
		sql = sql & ",tb3.J301903 as tb3_J301903"
		sql = sql & ",tb3.J301904 as tb3_J301904"
		sql = sql & ",tb3.J301905 as tb3_J301905"
		sql = sql & ",tb3.J301906 as tb3_J301906"
		sql = sql & ",tb3.J301907 as tb3_J301907"
		sql = sql & ",tb3.J301908 as tb3_J301908"
		sql = sql & ",tb3.J301909 as tb3_J301909"
		sql = sql & ",tb3.J301910 as tb3_J301910"
		sql = sql & ",tb3.J301911 as tb3_J301911"
		sql = sql & ",tb3.J301912 as tb3_J301912"
		sql = sql & ",tb3.J301913 as tb3_J301913"
		sql = sql & ",tb3.J301914 as tb3_J301914"
		sql = sql & ",tb3.J301915 as tb3_J301915"
		' tb4 mirrors tb3's nine groups, another 135 columns. This brings the four tables to 150 +
		' 150 + 135 + 135 = 570 figure columns before the lookups.
		sql = sql & ",tb4.J401101 as tb4_J401101"
		sql = sql & ",tb4.J401102 as tb4_J401102"
		sql = sql & ",tb4.J401103 as tb4_J401103"
		sql = sql & ",tb4.J401104 as tb4_J401104"
		sql = sql & ",tb4.J401105 as tb4_J401105"
		sql = sql & ",tb4.J401106 as tb4_J401106"
		sql = sql & ",tb4.J401107 as tb4_J401107"
		sql = sql & ",tb4.J401108 as tb4_J401108"
		sql = sql & ",tb4.J401109 as tb4_J401109"
		sql = sql & ",tb4.J401110 as tb4_J401110"
		sql = sql & ",tb4.J401111 as tb4_J401111"
		sql = sql & ",tb4.J401112 as tb4_J401112"
		sql = sql & ",tb4.J401113 as tb4_J401113"
		sql = sql & ",tb4.J401114 as tb4_J401114"
		sql = sql & ",tb4.J401115 as tb4_J401115"
		sql = sql & ",tb4.J401201 as tb4_J401201"
		sql = sql & ",tb4.J401202 as tb4_J401202"
		sql = sql & ",tb4.J401203 as tb4_J401203"
		sql = sql & ",tb4.J401204 as tb4_J401204"
		sql = sql & ",tb4.J401205 as tb4_J401205"
		sql = sql & ",tb4.J401206 as tb4_J401206"
		sql = sql & ",tb4.J401207 as tb4_J401207"
		sql = sql & ",tb4.J401208 as tb4_J401208"
		sql = sql & ",tb4.J401209 as tb4_J401209"
		sql = sql & ",tb4.J401210 as tb4_J401210"
		sql = sql & ",tb4.J401211 as tb4_J401211"
		sql = sql & ",tb4.J401212 as tb4_J401212"
		sql = sql & ",tb4.J401213 as tb4_J401213"
		sql = sql & ",tb4.J401214 as tb4_J401214"
		sql = sql & ",tb4.J401215 as tb4_J401215"
		sql = sql & ",tb4.J401301 as tb4_J401301"
		sql = sql & ",tb4.J401302 as tb4_J401302"
		sql = sql & ",tb4.J401303 as tb4_J401303"
		sql = sql & ",tb4.J401304 as tb4_J401304"
		sql = sql & ",tb4.J401305 as tb4_J401305"
		sql = sql & ",tb4.J401306 as tb4_J401306"
		sql = sql & ",tb4.J401307 as tb4_J401307"
		sql = sql & ",tb4.J401308 as tb4_J401308"
		sql = sql & ",tb4.J401309 as tb4_J401309"
		sql = sql & ",tb4.J401310 as tb4_J401310"
		sql = sql & ",tb4.J401311 as tb4_J401311"
		sql = sql & ",tb4.J401312 as tb4_J401312"
		sql = sql & ",tb4.J401313 as tb4_J401313"
		sql = sql & ",tb4.J401314 as tb4_J401314"
		sql = sql & ",tb4.J401315 as tb4_J401315"
		sql = sql & ",tb4.J401401 as tb4_J401401"
		sql = sql & ",tb4.J401402 as tb4_J401402"
		sql = sql & ",tb4.J401403 as tb4_J401403"
		sql = sql & ",tb4.J401404 as tb4_J401404"
		sql = sql & ",tb4.J401405 as tb4_J401405"
		sql = sql & ",tb4.J401406 as tb4_J401406"
		sql = sql & ",tb4.J401407 as tb4_J401407"
		sql = sql & ",tb4.J401408 as tb4_J401408"
		sql = sql & ",tb4.J401409 as tb4_J401409"
		sql = sql & ",tb4.J401410 as tb4_J401410"
		sql = sql & ",tb4.J401411 as tb4_J401411"
		sql = sql & ",tb4.J401412 as tb4_J401412"
		sql = sql & ",tb4.J401413 as tb4_J401413"
		sql = sql & ",tb4.J401414 as tb4_J401414"
		sql = sql & ",tb4.J401415 as tb4_J401415"
		sql = sql & ",tb4.J401501 as tb4_J401501"
		sql = sql & ",tb4.J401502 as tb4_J401502"
		sql = sql & ",tb4.J401503 as tb4_J401503"
		sql = sql & ",tb4.J401504 as tb4_J401504"
		sql = sql & ",tb4.J401505 as tb4_J401505"
		sql = sql & ",tb4.J401506 as tb4_J401506"
		sql = sql & ",tb4.J401507 as tb4_J401507"
		sql = sql & ",tb4.J401508 as tb4_J401508"
		sql = sql & ",tb4.J401509 as tb4_J401509"
		sql = sql & ",tb4.J401510 as tb4_J401510"
		sql = sql & ",tb4.J401511 as tb4_J401511"
		sql = sql & ",tb4.J401512 as tb4_J401512"
		sql = sql & ",tb4.J401513 as tb4_J401513"
		sql = sql & ",tb4.J401514 as tb4_J401514"
		sql = sql & ",tb4.J401515 as tb4_J401515"
		sql = sql & ",tb4.J401701 as tb4_J401701"
		sql = sql & ",tb4.J401702 as tb4_J401702"
		sql = sql & ",tb4.J401703 as tb4_J401703"
		sql = sql & ",tb4.J401704 as tb4_J401704"
		sql = sql & ",tb4.J401705 as tb4_J401705"
		sql = sql & ",tb4.J401706 as tb4_J401706"
		sql = sql & ",tb4.J401707 as tb4_J401707"
		sql = sql & ",tb4.J401708 as tb4_J401708"
		sql = sql & ",tb4.J401709 as tb4_J401709"
		sql = sql & ",tb4.J401710 as tb4_J401710"
		sql = sql & ",tb4.J401711 as tb4_J401711"
		sql = sql & ",tb4.J401712 as tb4_J401712"
		sql = sql & ",tb4.J401713 as tb4_J401713"
		sql = sql & ",tb4.J401714 as tb4_J401714"
		sql = sql & ",tb4.J401715 as tb4_J401715"
		sql = sql & ",tb4.J401801 as tb4_J401801"
		sql = sql & ",tb4.J401802 as tb4_J401802"
		sql = sql & ",tb4.J401803 as tb4_J401803"
		sql = sql & ",tb4.J401804 as tb4_J401804"
		sql = sql & ",tb4.J401805 as tb4_J401805"
		sql = sql & ",tb4.J401806 as tb4_J401806"
		sql = sql & ",tb4.J401807 as tb4_J401807"
		sql = sql & ",tb4.J401808 as tb4_J401808"
		sql = sql & ",tb4.J401809 as tb4_J401809"
		sql = sql & ",tb4.J401810 as tb4_J401810"
		sql = sql & ",tb4.J401811 as tb4_J401811"
		sql = sql & ",tb4.J401812 as tb4_J401812"
		sql = sql & ",tb4.J401813 as tb4_J401813"
		sql = sql & ",tb4.J401814 as tb4_J401814"
		sql = sql & ",tb4.J401815 as tb4_J401815"
		sql = sql & ",tb4.J401001 as tb4_J401001"
		sql = sql & ",tb4.J401002 as tb4_J401002"
		sql = sql & ",tb4.J401003 as tb4_J401003"
		sql = sql & ",tb4.J401004 as tb4_J401004"
		sql = sql & ",tb4.J401005 as tb4_J401005"
		sql = sql & ",tb4.J401006 as tb4_J401006"
		sql = sql & ",tb4.J401007 as tb4_J401007"
		sql = sql & ",tb4.J401008 as tb4_J401008"
		sql = sql & ",tb4.J401009 as tb4_J401009"
		sql = sql & ",tb4.J401010 as tb4_J401010"
		sql = sql & ",tb4.J401011 as tb4_J401011"
		sql = sql & ",tb4.J401012 as tb4_J401012"
		sql = sql & ",tb4.J401013 as tb4_J401013"
		sql = sql & ",tb4.J401014 as tb4_J401014"
		sql = sql & ",tb4.J401015 as tb4_J401015"
		sql = sql & ",tb4.J401901 as tb4_J401901"
		sql = sql & ",tb4.J401902 as tb4_J401902"
		sql = sql & ",tb4.J401903 as tb4_J401903"
		sql = sql & ",tb4.J401904 as tb4_J401904"
		sql = sql & ",tb4.J401905 as tb4_J401905"
		sql = sql & ",tb4.J401906 as tb4_J401906"
		sql = sql & ",tb4.J401907 as tb4_J401907"
		sql = sql & ",tb4.J401908 as tb4_J401908"
		sql = sql & ",tb4.J401909 as tb4_J401909"
		sql = sql & ",tb4.J401910 as tb4_J401910"
		sql = sql & ",tb4.J401911 as tb4_J401911"
		sql = sql & ",tb4.J401912 as tb4_J401912"
		sql = sql & ",tb4.J401913 as tb4_J401913"
		sql = sql & ",tb4.J401914 as tb4_J401914"
		sql = sql & ",tb4.J401915 as tb4_J401915"
		' A scalar subquery must return at most one row. No row yields NULL, and several matching
		' rows make the whole statement fail.
		sql = sql & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
		' Each figure is its own subquery keyed by year, prefecture, insurer and the form code
		' kbn. A missing JISY08KF712 row gives NULL for that figure only, and more than one row
		' for the key fails the statement.
		sql = sql & ",(select J1501 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1501"
		' Thirty-one of these subqueries appear, each repeating the same four-part key. The
		' database evaluates that lookup once per figure for every insurer row.
		sql = sql & ",(select J1502 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1502"
		sql = sql & ",(select J1503 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1503"
		sql = sql & ",(select J1504 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1504"
		sql = sql & ",(select J1505 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1505"
		sql = sql & ",(select J1506 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1506"
		' Item 07 is never selected. Groups 1 and 2 take items 01 to 06, 08 and 09, and groups 3
		' and 4 take 01 to 05, 08 and 09.
		sql = sql & ",(select J1508 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1508"
		sql = sql & ",(select J1509 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J1509"
		sql = sql & ",(select J2501 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2501"
		sql = sql & ",(select J2502 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2502"
		sql = sql & ",(select J2503 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2503"
		sql = sql & ",(select J2504 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2504"
		sql = sql & ",(select J2505 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2505"
		sql = sql & ",(select J2506 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2506"
		sql = sql & ",(select J2508 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2508"
		sql = sql & ",(select J2509 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J2509"
		sql = sql & ",(select J3501 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3501"
		sql = sql & ",(select J3502 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3502"
		sql = sql & ",(select J3503 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3503"
		sql = sql & ",(select J3504 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3504"
		sql = sql & ",(select J3505 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3505"
		sql = sql & ",(select J3508 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3508"
		sql = sql & ",(select J3509 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J3509"
		sql = sql & ",(select J4501 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4501"
		sql = sql & ",(select J4502 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4502"
		sql = sql & ",(select J4503 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4503"
		sql = sql & ",(select J4504 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4504"
		sql = sql & ",(select J4505 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4505"
		sql = sql & ",(select J4508 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4508"
		sql = sql & ",(select J4509 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J4509"
		' J0151 stands alone after the four groups. It is keyed like the others, so it is NULL
		' exactly when the form-code row for that insurer is missing.
		sql = sql & ",(select J0151 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbn & "') as J0151"


		'和暦
		sql = sql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
		' Wareki and the ten labels after it are worked out in VB before the query runs, so each
		' row carries the same eleven texts. Wareki1 to Wareki5 use offsets of +1 to +5 years, and
		' Wareki01 to Wareki05 use −1 to −5. With gﾈﾝﾄﾞ 2023-04-01, Wareki2 comes from 2025-04-01
		' and Wareki03 from 2020-04-01. DateAdd moves 29 February to 28 February in a non-leap
		' year.
		sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
		sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
		sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
		sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
		sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
		sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
		sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
		sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
		sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
		sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

		' hm1_TNM and hm1_HNM come from the insurer master row, and tm1_TNM from the prefecture
		' master. Because of the left joins, any of them is NULL when its master row is missing.
		sql = sql & ", hm1.TNM as hm1_TNM"
        sql = sql & ", hm1.HNM as hm1_HNM"
		sql = sql & ", tm1.TNM as tm1_TNM"
        ' The code is shown as three zero-padded digits, with oldhcd preferred when it is above
        ' zero. For example, oldhcd 7 gives "007", and oldhcd 0 or NULL falls back to hcd, so hcd
        ' 12 gives "012". FM suppresses the sign position so no leading space appears.
        sql = sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' jm1 carries the 状況F status for DIV 'J': the print flag and the check date and time. All
        ' three are NULL when the insurer has no such row.
        sql = sql & ", jm1.印刷F as jm1_印刷F"
		' The check date passes through with the database's own type and format, unlike the check
		' time below, which is turned into text.
		sql = sql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
		' The time is formatted on a 24-hour clock, so 1 PM reads 13:00:00.
		sql = sql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
		' gm1, gm2 and gm3 are the era rows for gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and dt1, joined below.
		sql = sql & ", gm1.GENGO as gm1_GENGO"
		sql = sql & ", gm1.SDATE as gm1_SDATE"
		sql = sql & ", gm2.GENGO as gm2_GENGO"
		sql = sql & ", gm2.SDATE as gm2_SDATE"
		sql = sql & ", gm3.GENGO as gm3_GENGO"
		sql = sql & ", gm3.SDATE as gm3_SDATE"

		' And binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999. Those insurer
		' numbers step back three months from gﾈﾝｹﾞﾂ, and every other number steps back two. For
		' example, gﾈﾝｹﾞﾂ 2024-03-01 gives 2023-12-01 for insurer 150 and 2024-01-01 for insurer
		' 300.
		Dim dt1 As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or
								  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

		' stuki carries dt1 as text in the server culture's default date format, not in yyyyMMdd
		' as in the GENGO join. Changing the culture changes what the report receives.
		sql = sql & ",'" & dt1 & "' as stuki"

		''帳票ID判断
		''帳票レポートIDをセット
		Select Case gskbn1
			' The title pair comes from the same code that keys the JISY08KF712 subqueries, so the
			' heading matches the figures shown. Nine codes have titles: 7112 to 7119 and 711A.
			Case "7112"
                sql = sql & ",'様式第７－１（その１－２）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（平成28年度分再掲）/一般分）' as 対象年度"
            Case "7113"
                sql = sql & ",'様式第７－１（その１－３）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（平成29年度分再掲）/一般分）' as 対象年度"
            Case "7114"
                sql = sql & ",'様式第７－１（その１－４）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（平成30年度分再掲）/一般分）' as 対象年度"
            Case "7115"
                sql = sql & ",'様式第７－１（その１－５）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（令和１年度分再掲）/一般分）' as 対象年度"
            Case "7116"
                sql = sql & ",'様式第７－１（その１－６）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（令和２年度分再掲）/一般分）' as 対象年度"
            Case "7117"
                sql = sql & ",'様式第７－１（その１－７）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（令和３年度分再掲）/一般分）' as 対象年度"
            Case "7118"
                sql = sql & ",'様式第７－１（その１－８）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（令和４年度分再掲）/一般分）' as 対象年度"
            Case "7119"
                sql = sql & ",'様式第７－１（その１－９）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（令和５年度分再掲）/一般分）' as 対象年度"
            Case "711A"
                sql = sql & ",'様式第７－１（その１－１０）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（令和６年度分再掲）/一般分）' as 対象年度"
            ' Any other code still yields both columns, as empty literals, so the rdlc fields 様式名
            ' and 対象年度 exist in every result.
            Case Else
                sql = sql & ",'' as 様式名"
                sql = sql & ",'' as 対象年度"

		End Select

		''テーブル１用
		sql = sql & " from JISYFINP1 as tb1"
		' These are inner joins, so an insurer missing from any of JISYFINP2, JISYFINP3 or
		' JISYFINP4 for that year is left out of the report altogether.
		sql = sql & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
		sql = sql & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
		sql = sql & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' Left joins keep the insurer when the master rows are missing, with their columns as
        ' NULL.
        sql = sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
		' The prefecture master is joined on TCD alone. More than one 都道府県ﾏｽﾀ row for a TCD would
		' repeat every insurer once per such row.
		sql = sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
		' Duplicate 状況F rows collapse because the grouping uses every selected column. An insurer
		' whose rows differ in 印刷F, ﾁｪｯｸ日付 or ﾁｪｯｸ時間 still matches several jm1 rows, so it appears
		' more than once. DIV='J' sits in the join condition rather than the WHERE clause, so an
		' insurer with no 'J' row is kept with NULL jm1 columns.
		sql = sql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
		' This picks the era whose SDATE..EDATE range contains the date. The comparison is between
		' strings, so SDATE and EDATE must be eight-digit yyyyMMdd text for the order to hold. No
		' match leaves the gm columns NULL, and overlapping ranges repeat the row.
		sql = sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
		' This is the era of gﾈﾝｹﾞﾂ, surfaced as gm2_GENGO and gm2_SDATE.
		sql = sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
		' This is the era of dt1, so it follows the same three-month or two-month step as stuki.
		sql = sql & " left join GENGO as gm3 on gm3.SDATE <= '" & dt1.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dt1.ToString("yyyyMMdd") & "'"

		' gﾈﾝﾄﾞ goes in through VB's default Date-to-String conversion, which uses the current
		' culture's short date and drops the time at midnight. NENDO values must match that text,
		' or no rows come back.
		sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
		' The prefecture number goes in as a bare integer, so TCD is compared numerically.
		sql = sql & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
		' Rows come back in insurer-number order, which is the order the report prints them.
		sql = sql & " order by tb1.hcd"
		' The statement ends with a semicolon and goes to ExecuteSql3 as a single command.
		sql = sql & ";"

		' Only the text is returned; Page_Load runs it, so nothing in this method touches the
		' database.
		Return sql
	End Function

    ''' <summary>
    ''' MSGBOX表示
    ''' </summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' This writes a script block that shows an alert with the method name and the message on
        ' two lines. Because it is written during Load, it lands ahead of the page markup.
        Dim s As String
        ' pMsg1 is the caller's method name, which is "Page_Load" at the one call shown, and pMsg2
        ' is the exception message.
        s = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks in both parts, so an
        ' apostrophe in an exception message stays inside the single-quoted alert string. The \n
        ' between the parts is written as two characters, a backslash and an n, which JavaScript
        ' turns into a line break.
        s = s + "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        s = s + "</script>"
        ' Nothing ends the response after this write, so the page goes on to render its own markup
        ' after the script.
        Response.Write(s)

    End Sub

End Class
