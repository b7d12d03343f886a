' Builds one wide select over four yearly figure tables for the session's fiscal year and
' prefecture, runs it over ODBC, and gives the first result table to a local ReportViewer report
' that is rendered to PDF in memory. Page_Load drives the whole request. It redirects when there
' is no session, copies the session's parameter struct into page fields, and only then calls
' Sql_Select_Set, which reads those fields to build the filter, the date joins and the computed
' stuki column. The connection opened in Page_Load is closed in its Finally block on every path
' through the Try. Any exception other than the thread abort from Response.End is shown as a
' browser alert by JMsgBox instead of a PDF.
Imports Microsoft.Reporting.WebForms
Imports System

''' <summary>
''' Renders the fiscal-year figures of every insurer in the signed-in user's prefecture as a PDF and
''' writes it as the whole response.
''' </summary>
Public Class J07011FZ印
    Inherits System.Web.UI.Page
    Private guserid As String
    ''' <summary>
    ''' Prefecture code from the session. Together with the fiscal year it filters the rows, where
    ''' it is appended to the where clause as a bare number. It also forms the 2-digit part of
    ''' gchkkey.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Insurer number from the session. The query does not filter on it. It only decides whether
    ''' stuki lies 3 or 2 months before gﾈﾝｹﾞﾂ, and it forms the 3-digit part of gchkkey.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Target month from the session. It is the base date for stuki and the date that the gm2 GENGO
    ''' join looks up in yyyyMMdd form.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Fiscal-year date from the session. It is compared with tb1.NENDO in the where clause and is
    ''' the date that the gm1 GENGO join looks up.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Division code from the session, used here only as the last two digits of gchkkey.
    ''' </summary>
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String
    Private cm As New ClsCommon
    ''' <summary>
    ''' Page_Load replaces this with the Session("Param") value before any field is read. When the
    ''' session is missing, the redirect ends the request first, so the initial contents of this
    ''' instance are never copied into the fields.
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Does all of the work for one request in a fixed order: session check, field copy, SQL build,
    ''' connect, query, report setup, PDF render, write and end. Each step relies on the one before
    ''' it. Sql_Select_Set must run after the field copy, and the data source is added only after
    ''' ReportViewer1.Reset and the ReportPath assignment.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        '******************************
        '変数の初期化データをセットする
        '******************************
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the request by raising
            ' ThreadAbortException. Because this call sits outside the Try, nothing below it runs
            ' for an expired session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' CType throws InvalidCastException if the session holds an object of another type.
            ' This line sits outside the Try, so such an error is not turned into an alert by
            ' JMsgBox.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' A new page instance is created for each request, so these fields are refilled from the
        ' session on every load.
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
        ' The key is 4 digits of the fiscal year, then yyyyMM of the target month, then the
        ' prefecture padded to 2, the insurer to 3 and the division to 2. For example, 2019,
        ' 2020-02, 13, 5, 1 gives "20192020021300501", which is 17 characters. Values wider than
        ' their pad width make the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Computed outside the Try. The rdlc file name is appended directly to this physical
        ' folder path, with no separator added in between.
        Dim lapath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' Declared before the Try so that the Finally block can reach it and call Disconnect even
        ' when Connect itself throws.
        Dim mcn As New OdbcDbIf
        ' The empty DataSet created here is replaced by whatever ExecuteSql3 returns. Only the
        ' first table of the returned object reaches the report.
        Dim pDs1 As New DataSet("DataSet1")
        ' Receives its name and table only after the query has returned inside the Try, so a
        ' failed query never reaches the report.
        Dim mReportDataSource1 As New ReportDataSource
        Dim strSQL As String

        ' Built after the fields above are set because Sql_Select_Set reads gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ instead of taking parameters. Because the call sits
        ' outside the Try, an exception from it is not shown through JMsgBox.
        strSQL = Sql_Select_Set()

        Try
            ' If connecting fails, control goes to the general Catch and the user sees an alert.
            ' The query, report and PDF steps are all skipped.
            mcn.Connect("kokuho", "kokuho", "kokuho", -1)

            ' If this returns Nothing, the Tables(0) access below throws NullReferenceException.
            ' If it returns a DataSet with no tables, that access throws as an index error. Either
            ' error is shown through JMsgBox.
            pDs1 = mcn.ExecuteSql3(strSQL, -1)

            ' Reset drops any earlier report definition and data sources, so the source added
            ' below is the only one the report sees.
            ReportViewer1.Reset()
            ' The rdlc file is looked up in the application's root folder, which comes from
            ' MapPath on the application path.
            ReportViewer1.LocalReport.ReportPath = lapath & "J07011FZ印.rdlc"

            ' This name must equal the dataset name declared in the rdlc, or rendering fails for a
            ' missing data source.
            mReportDataSource1.Name = "DataSet1"
            ' Only the first table is used, which is the result of the single select. With no
            ' rows, the report still renders, but with an empty dataset.
            mReportDataSource1.Value = pDs1.Tables(0)

            ' Added after Reset and after ReportPath is set, so it becomes the data source for the
            ' report definition loaded from that path.
            ReportViewer1.LocalReport.DataSources.Add(mReportDataSource1)

            ' Render gets only the format. Its device info is Nothing, and the mime type,
            ' encoding, file extension, stream list and warnings it could hand back are passed as
            ' Nothing and discarded, so report warnings are never inspected here.
            Dim ReportContents As Byte()
            ' The whole PDF is produced in memory as one byte array before anything is written to
            ' the response.
            ReportContents = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' MIME type names are case-insensitive, so the capital A still marks the body as PDF
            ' for the browser.
            Response.ContentType = "Application/pdf"
            ' Nothing else has been written to the response body at this point. Response.End then
            ' stops the page from rendering its own markup, so these bytes form the whole body.
            Response.BinaryWrite(ReportContents)
            ' Response.End stops the request by raising ThreadAbortException, which the first
            ' Catch below absorbs. That Catch must stay ahead of the general Exception Catch, or a
            ' normal finish would be reported through JMsgBox after the PDF bytes.
            Response.End()

            pDs1.Dispose()
            mReportDataSource1 = Nothing
        Catch ex As System.Threading.ThreadAbortException
            'thread stop exception
        Catch ex As Exception
            ' On failure the response body is the alert script from JMsgBox instead of a PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs after a normal finish, after the ThreadAbortException from Response.End, and
            ' after a caught failure, including a failed Connect.
            mcn.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Builds one select that returns one row per insurer for the fiscal year and prefecture. The
    ''' alias names must match the field names of DataSet1 in J07011FZ印.rdlc, so renaming or
    ''' dropping a column here also means changing the report.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        '全特依頼照会ＳＱＬの生成
        Dim strSQL As String = ""

        '画面一覧表示用データ抽出
        strSQL = "select "       '20200217156-034++
        ' Each table contributes groups of 15 columns, 01 to 15. The group digit follows the table
        ' number: 1 to 8 are the month groups, then 6 is followed by 1, then 0, then 9.
        strSQL += " tb1.TCD as tb1_TCD"
        ' Each column after the first begins with its own comma, because only the first item,
        ' tb1.TCD, has none. A new column has to follow the same pattern, or the select list
        ' breaks.
        strSQL += ",tb1.HCD as tb1_HCD"
        ' TCD, HCD and NENDO are taken only from tb1. The join conditions make tb2 to tb4 carry
        ' the same three values, so those tables do not select them again.
        strSQL += ",tb1.NENDO as tb1_NENDO"
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '1ヶ月目
        strSQL += ",tb1.J101101 as tb1_J101101"
        ' Each figure column is aliased as its table alias, an underscore and its own name. For
        ' example, tb1.J101102 becomes tb1_J101102, which is the field name the report reads.
        strSQL += ",tb1.J101102 as tb1_J101102"
        strSQL += ",tb1.J101103 as tb1_J101103"
        strSQL += ",tb1.J101104 as tb1_J101104"
        strSQL += ",tb1.J101105 as tb1_J101105"
        strSQL += ",tb1.J101106 as tb1_J101106"
        strSQL += ",tb1.J101107 as tb1_J101107"
        strSQL += ",tb1.J101108 as tb1_J101108"
        strSQL += ",tb1.J101109 as tb1_J101109"
        strSQL += ",tb1.J101110 as tb1_J101110"
        strSQL += ",tb1.J101111 as tb1_J101111"
        strSQL += ",tb1.J101112 as tb1_J101112"
        strSQL += ",tb1.J101113 as tb1_J101113"
        strSQL += ",tb1.J101114 as tb1_J101114"
        strSQL += ",tb1.J101115 as tb1_J101115"
        '2ヶ月目
        strSQL += ",tb1.J101201 as tb1_J101201"
        ' In every group of all four tables, the last two digits run from 01 to 15 without gaps,
        ' so each group adds exactly 15 columns.
        strSQL += ",tb1.J101202 as tb1_J101202"
        strSQL += ",tb1.J101203 as tb1_J101203"
        strSQL += ",tb1.J101204 as tb1_J101204"
        strSQL += ",tb1.J101205 as tb1_J101205"
        strSQL += ",tb1.J101206 as tb1_J101206"
        strSQL += ",tb1.J101207 as tb1_J101207"
        strSQL += ",tb1.J101208 as tb1_J101208"
        strSQL += ",tb1.J101209 as tb1_J101209"
        strSQL += ",tb1.J101210 as tb1_J101210"
        strSQL += ",tb1.J101211 as tb1_J101211"
        strSQL += ",tb1.J101212 as tb1_J101212"
        strSQL += ",tb1.J101213 as tb1_J101213"
        strSQL += ",tb1.J101214 as tb1_J101214"
        strSQL += ",tb1.J101215 as tb1_J101215"
        '3ヶ月目
        strSQL += ",tb1.J101301 as tb1_J101301"
        strSQL += ",tb1.J101302 as tb1_J101302"
        strSQL += ",tb1.J101303 as tb1_J101303"
        strSQL += ",tb1.J101304 as tb1_J101304"
        strSQL += ",tb1.J101305 as tb1_J101305"
        strSQL += ",tb1.J101306 as tb1_J101306"
        strSQL += ",tb1.J101307 as tb1_J101307"
        strSQL += ",tb1.J101308 as tb1_J101308"
        strSQL += ",tb1.J101309 as tb1_J101309"
        strSQL += ",tb1.J101310 as tb1_J101310"
        strSQL += ",tb1.J101311 as tb1_J101311"
        strSQL += ",tb1.J101312 as tb1_J101312"
        strSQL += ",tb1.J101313 as tb1_J101313"
        strSQL += ",tb1.J101314 as tb1_J101314"
        strSQL += ",tb1.J101315 as tb1_J101315"
        '4ヶ月目
        strSQL += ",tb1.J101401 as tb1_J101401"
        strSQL += ",tb1.J101402 as tb1_J101402"
        strSQL += ",tb1.J101403 as tb1_J101403"
        strSQL += ",tb1.J101404 as tb1_J101404"
        strSQL += ",tb1.J101405 as tb1_J101405"
        strSQL += ",tb1.J101406 as tb1_J101406"
        strSQL += ",tb1.J101407 as tb1_J101407"
        strSQL += ",tb1.J101408 as tb1_J101408"
        strSQL += ",tb1.J101409 as tb1_J101409"
        strSQL += ",tb1.J101410 as tb1_J101410"
        strSQL += ",tb1.J101411 as tb1_J101411"
        strSQL += ",tb1.J101412 as tb1_J101412"
        strSQL += ",tb1.J101413 as tb1_J101413"
        strSQL += ",tb1.J101414 as tb1_J101414"
        strSQL += ",tb1.J101415 as tb1_J101415"
        '5ヶ月目
        strSQL += ",tb1.J101501 as tb1_J101501"
        strSQL += ",tb1.J101502 as tb1_J101502"
        strSQL += ",tb1.J101503 as tb1_J101503"
        strSQL += ",tb1.J101504 as tb1_J101504"
        strSQL += ",tb1.J101505 as tb1_J101505"
        strSQL += ",tb1.J101506 as tb1_J101506"
        strSQL += ",tb1.J101507 as tb1_J101507"
        strSQL += ",tb1.J101508 as tb1_J101508"
        strSQL += ",tb1.J101509 as tb1_J101509"
        strSQL += ",tb1.J101510 as tb1_J101510"
        strSQL += ",tb1.J101511 as tb1_J101511"
        strSQL += ",tb1.J101512 as tb1_J101512"
        strSQL += ",tb1.J101513 as tb1_J101513"
        strSQL += ",tb1.J101514 as tb1_J101514"
        strSQL += ",tb1.J101515 as tb1_J101515"
        '6ヶ月目
        strSQL += ",tb1.J101601 as tb1_J101601"
        strSQL += ",tb1.J101602 as tb1_J101602"
        strSQL += ",tb1.J101603 as tb1_J101603"
        strSQL += ",tb1.J101604 as tb1_J101604"
        strSQL += ",tb1.J101605 as tb1_J101605"
        strSQL += ",tb1.J101606 as tb1_J101606"
        strSQL += ",tb1.J101607 as tb1_J101607"
        strSQL += ",tb1.J101608 as tb1_J101608"
        strSQL += ",tb1.J101609 as tb1_J101609"
        strSQL += ",tb1.J101610 as tb1_J101610"
        strSQL += ",tb1.J101611 as tb1_J101611"
        strSQL += ",tb1.J101612 as tb1_J101612"
        strSQL += ",tb1.J101613 as tb1_J101613"
        strSQL += ",tb1.J101614 as tb1_J101614"
        strSQL += ",tb1.J101615 as tb1_J101615"
        '7ヶ月目
        strSQL += ",tb1.J101701 as tb1_J101701"
        strSQL += ",tb1.J101702 as tb1_J101702"
        strSQL += ",tb1.J101703 as tb1_J101703"
        strSQL += ",tb1.J101704 as tb1_J101704"
        strSQL += ",tb1.J101705 as tb1_J101705"
        strSQL += ",tb1.J101706 as tb1_J101706"
        strSQL += ",tb1.J101707 as tb1_J101707"
        strSQL += ",tb1.J101708 as tb1_J101708"
        strSQL += ",tb1.J101709 as tb1_J101709"
        strSQL += ",tb1.J101710 as tb1_J101710"
        strSQL += ",tb1.J101711 as tb1_J101711"
        strSQL += ",tb1.J101712 as tb1_J101712"
        strSQL += ",tb1.J101713 as tb1_J101713"
        strSQL += ",tb1.J101714 as tb1_J101714"
        strSQL += ",tb1.J101715 as tb1_J101715"
        '8ヶ月目
        strSQL += ",tb1.J101801 as tb1_J101801"
        strSQL += ",tb1.J101802 as tb1_J101802"
        strSQL += ",tb1.J101803 as tb1_J101803"
        strSQL += ",tb1.J101804 as tb1_J101804"
        strSQL += ",tb1.J101805 as tb1_J101805"
        strSQL += ",tb1.J101806 as tb1_J101806"
        strSQL += ",tb1.J101807 as tb1_J101807"
        strSQL += ",tb1.J101808 as tb1_J101808"
        strSQL += ",tb1.J101809 as tb1_J101809"
        strSQL += ",tb1.J101810 as tb1_J101810"
        strSQL += ",tb1.J101811 as tb1_J101811"
        strSQL += ",tb1.J101812 as tb1_J101812"
        strSQL += ",tb1.J101813 as tb1_J101813"
        strSQL += ",tb1.J101814 as tb1_J101814"
        strSQL += ",tb1.J101815 as tb1_J101815"
        '追加分該当
        strSQL += ",tb1.J116101 as tb1_J116101"
        ' Unlike the other tb1 columns, which start with J101, this group starts with J116. tb2
        ' has the matching J216 group, while tb3 and tb4 have no such group.
        strSQL += ",tb1.J116102 as tb1_J116102"
        strSQL += ",tb1.J116103 as tb1_J116103"
        strSQL += ",tb1.J116104 as tb1_J116104"
        strSQL += ",tb1.J116105 as tb1_J116105"
        strSQL += ",tb1.J116106 as tb1_J116106"
        strSQL += ",tb1.J116107 as tb1_J116107"
        strSQL += ",tb1.J116108 as tb1_J116108"
        strSQL += ",tb1.J116109 as tb1_J116109"
        strSQL += ",tb1.J116110 as tb1_J116110"
        strSQL += ",tb1.J116111 as tb1_J116111"
        strSQL += ",tb1.J116112 as tb1_J116112"
        strSQL += ",tb1.J116113 as tb1_J116113"
        strSQL += ",tb1.J116114 as tb1_J116114"
        strSQL += ",tb1.J116115 as tb1_J116115"
        '追加分該当
        strSQL += ",tb1.J101001 as tb1_J101001"
        ' The report binds fields by alias, so where a group sits in this list does not matter.
        ' Only the alias names have to match the rdlc.
        strSQL += ",tb1.J101002 as tb1_J101002"
        strSQL += ",tb1.J101003 as tb1_J101003"
        strSQL += ",tb1.J101004 as tb1_J101004"
        strSQL += ",tb1.J101005 as tb1_J101005"
        strSQL += ",tb1.J101006 as tb1_J101006"
        strSQL += ",tb1.J101007 as tb1_J101007"
        strSQL += ",tb1.J101008 as tb1_J101008"
        strSQL += ",tb1.J101009 as tb1_J101009"
        strSQL += ",tb1.J101010 as tb1_J101010"
        strSQL += ",tb1.J101011 as tb1_J101011"
        strSQL += ",tb1.J101012 as tb1_J101012"
        strSQL += ",tb1.J101013 as tb1_J101013"
        strSQL += ",tb1.J101014 as tb1_J101014"
        strSQL += ",tb1.J101015 as tb1_J101015"
        '追加分該当
        strSQL += ",tb1.J101901 as tb1_J101901"
        ' With this group, tb1 contributes 11 groups of 15, which is 165 figure columns besides
        ' the three key columns.
        strSQL += ",tb1.J101902 as tb1_J101902"
        strSQL += ",tb1.J101903 as tb1_J101903"
        strSQL += ",tb1.J101904 as tb1_J101904"
        strSQL += ",tb1.J101905 as tb1_J101905"
        strSQL += ",tb1.J101906 as tb1_J101906"
        strSQL += ",tb1.J101907 as tb1_J101907"
        strSQL += ",tb1.J101908 as tb1_J101908"
        strSQL += ",tb1.J101909 as tb1_J101909"
        strSQL += ",tb1.J101910 as tb1_J101910"
        strSQL += ",tb1.J101911 as tb1_J101911"
        strSQL += ",tb1.J101912 as tb1_J101912"
        strSQL += ",tb1.J101913 as tb1_J101913"
        strSQL += ",tb1.J101914 as tb1_J101914"
        strSQL += ",tb1.J101915 as tb1_J101915"

        ' tb2 follows tb1's layout column for column: groups J2011 to J2018, then J216, J2010 and
        ' J2019, for 165 columns.
        strSQL += ",tb2.J201101 as tb2_J201101"
        strSQL += ",tb2.J201102 as tb2_J201102"
        strSQL += ",tb2.J201103 as tb2_J201103"
        strSQL += ",tb2.J201104 as tb2_J201104"
        strSQL += ",tb2.J201105 as tb2_J201105"
        strSQL += ",tb2.J201106 as tb2_J201106"
        strSQL += ",tb2.J201107 as tb2_J201107"
        strSQL += ",tb2.J201108 as tb2_J201108"
        strSQL += ",tb2.J201109 as tb2_J201109"
        strSQL += ",tb2.J201110 as tb2_J201110"
        strSQL += ",tb2.J201111 as tb2_J201111"
        strSQL += ",tb2.J201112 as tb2_J201112"
        strSQL += ",tb2.J201113 as tb2_J201113"
        strSQL += ",tb2.J201114 as tb2_J201114"
        strSQL += ",tb2.J201115 as tb2_J201115"

        strSQL += ",tb2.J201201 as tb2_J201201"
        strSQL += ",tb2.J201202 as tb2_J201202"
        strSQL += ",tb2.J201203 as tb2_J201203"
        strSQL += ",tb2.J201204 as tb2_J201204"
        strSQL += ",tb2.J201205 as tb2_J201205"
        strSQL += ",tb2.J201206 as tb2_J201206"
        strSQL += ",tb2.J201207 as tb2_J201207"
        strSQL += ",tb2.J201208 as tb2_J201208"
        strSQL += ",tb2.J201209 as tb2_J201209"
        strSQL += ",tb2.J201210 as tb2_J201210"
        strSQL += ",tb2.J201211 as tb2_J201211"
        strSQL += ",tb2.J201212 as tb2_J201212"
        strSQL += ",tb2.J201213 as tb2_J201213"
        strSQL += ",tb2.J201214 as tb2_J201214"
        strSQL += ",tb2.J201215 as tb2_J201215"

        strSQL += ",tb2.J201301 as tb2_J201301"
        strSQL += ",tb2.J201302 as tb2_J201302"
        strSQL += ",tb2.J201303 as tb2_J201303"
        strSQL += ",tb2.J201304 as tb2_J201304"
        strSQL += ",tb2.J201305 as tb2_J201305"
        strSQL += ",tb2.J201306 as tb2_J201306"
        strSQL += ",tb2.J201307 as tb2_J201307"
        strSQL += ",tb2.J201308 as tb2_J201308"
        strSQL += ",tb2.J201309 as tb2_J201309"
        strSQL += ",tb2.J201310 as tb2_J201310"
        strSQL += ",tb2.J201311 as tb2_J201311"
        strSQL += ",tb2.J201312 as tb2_J201312"
        strSQL += ",tb2.J201313 as tb2_J201313"
        strSQL += ",tb2.J201314 as tb2_J201314"
        strSQL += ",tb2.J201315 as tb2_J201315"

        strSQL += ",tb2.J201401 as tb2_J201401"
        strSQL += ",tb2.J201402 as tb2_J201402"
        strSQL += ",tb2.J201403 as tb2_J201403"
        strSQL += ",tb2.J201404 as tb2_J201404"
        strSQL += ",tb2.J201405 as tb2_J201405"
        strSQL += ",tb2.J201406 as tb2_J201406"
        strSQL += ",tb2.J201407 as tb2_J201407"
        strSQL += ",tb2.J201408 as tb2_J201408"
        strSQL += ",tb2.J201409 as tb2_J201409"
        strSQL += ",tb2.J201410 as tb2_J201410"
        strSQL += ",tb2.J201411 as tb2_J201411"
        strSQL += ",tb2.J201412 as tb2_J201412"
        strSQL += ",tb2.J201413 as tb2_J201413"
        strSQL += ",tb2.J201414 as tb2_J201414"
        strSQL += ",tb2.J201415 as tb2_J201415"

        strSQL += ",tb2.J201501 as tb2_J201501"
        strSQL += ",tb2.J201502 as tb2_J201502"
        strSQL += ",tb2.J201503 as tb2_J201503"
        strSQL += ",tb2.J201504 as tb2_J201504"
        strSQL += ",tb2.J201505 as tb2_J201505"
        strSQL += ",tb2.J201506 as tb2_J201506"
        strSQL += ",tb2.J201507 as tb2_J201507"
        strSQL += ",tb2.J201508 as tb2_J201508"
        strSQL += ",tb2.J201509 as tb2_J201509"
        strSQL += ",tb2.J201510 as tb2_J201510"
        strSQL += ",tb2.J201511 as tb2_J201511"
        strSQL += ",tb2.J201512 as tb2_J201512"
        strSQL += ",tb2.J201513 as tb2_J201513"
        strSQL += ",tb2.J201514 as tb2_J201514"
        strSQL += ",tb2.J201515 as tb2_J201515"

        strSQL += ",tb2.J201601 as tb2_J201601"
        strSQL += ",tb2.J201602 as tb2_J201602"
        strSQL += ",tb2.J201603 as tb2_J201603"
        strSQL += ",tb2.J201604 as tb2_J201604"
        strSQL += ",tb2.J201605 as tb2_J201605"
        strSQL += ",tb2.J201606 as tb2_J201606"
        strSQL += ",tb2.J201607 as tb2_J201607"
        strSQL += ",tb2.J201608 as tb2_J201608"
        strSQL += ",tb2.J201609 as tb2_J201609"
        strSQL += ",tb2.J201610 as tb2_J201610"
        strSQL += ",tb2.J201611 as tb2_J201611"
        strSQL += ",tb2.J201612 as tb2_J201612"
        strSQL += ",tb2.J201613 as tb2_J201613"
        strSQL += ",tb2.J201614 as tb2_J201614"
        strSQL += ",tb2.J201615 as tb2_J201615"

        strSQL += ",tb2.J201701 as tb2_J201701"
        strSQL += ",tb2.J201702 as tb2_J201702"
        strSQL += ",tb2.J201703 as tb2_J201703"
        strSQL += ",tb2.J201704 as tb2_J201704"
        strSQL += ",tb2.J201705 as tb2_J201705"
        strSQL += ",tb2.J201706 as tb2_J201706"
        strSQL += ",tb2.J201707 as tb2_J201707"
        strSQL += ",tb2.J201708 as tb2_J201708"
        strSQL += ",tb2.J201709 as tb2_J201709"
        strSQL += ",tb2.J201710 as tb2_J201710"
        strSQL += ",tb2.J201711 as tb2_J201711"
        strSQL += ",tb2.J201712 as tb2_J201712"
        strSQL += ",tb2.J201713 as tb2_J201713"
        strSQL += ",tb2.J201714 as tb2_J201714"
        strSQL += ",tb2.J201715 as tb2_J201715"

        strSQL += ",tb2.J201801 as tb2_J201801"
        strSQL += ",tb2.J201802 as tb2_J201802"
        strSQL += ",tb2.J201803 as tb2_J201803"
        strSQL += ",tb2.J201804 as tb2_J201804"
        strSQL += ",tb2.J201805 as tb2_J201805"
        strSQL += ",tb2.J201806 as tb2_J201806"
        strSQL += ",tb2.J201807 as tb2_J201807"
        strSQL += ",tb2.J201808 as tb2_J201808"
        strSQL += ",tb2.J201809 as tb2_J201809"
        strSQL += ",tb2.J201810 as tb2_J201810"
        strSQL += ",tb2.J201811 as tb2_J201811"
        strSQL += ",tb2.J201812 as tb2_J201812"
        strSQL += ",tb2.J201813 as tb2_J201813"
        strSQL += ",tb2.J201814 as tb2_J201814"
        strSQL += ",tb2.J201815 as tb2_J201815"

        ' This group has the same position and width as tb1's J116 group, so both tables stay at
        ' 165 columns.
        strSQL += ",tb2.J216101 as tb2_J216101"
        strSQL += ",tb2.J216102 as tb2_J216102"
        strSQL += ",tb2.J216103 as tb2_J216103"
        strSQL += ",tb2.J216104 as tb2_J216104"
        strSQL += ",tb2.J216105 as tb2_J216105"
        strSQL += ",tb2.J216106 as tb2_J216106"
        strSQL += ",tb2.J216107 as tb2_J216107"
        strSQL += ",tb2.J216108 as tb2_J216108"
        strSQL += ",tb2.J216109 as tb2_J216109"
        strSQL += ",tb2.J216110 as tb2_J216110"
        strSQL += ",tb2.J216111 as tb2_J216111"
        strSQL += ",tb2.J216112 as tb2_J216112"
        strSQL += ",tb2.J216113 as tb2_J216113"
        strSQL += ",tb2.J216114 as tb2_J216114"
        strSQL += ",tb2.J216115 as tb2_J216115"

        strSQL += ",tb2.J201001 as tb2_J201001"
        strSQL += ",tb2.J201002 as tb2_J201002"
        strSQL += ",tb2.J201003 as tb2_J201003"
        strSQL += ",tb2.J201004 as tb2_J201004"
        strSQL += ",tb2.J201005 as tb2_J201005"
        strSQL += ",tb2.J201006 as tb2_J201006"
        strSQL += ",tb2.J201007 as tb2_J201007"
        strSQL += ",tb2.J201008 as tb2_J201008"
        strSQL += ",tb2.J201009 as tb2_J201009"
        strSQL += ",tb2.J201010 as tb2_J201010"
        strSQL += ",tb2.J201011 as tb2_J201011"
        strSQL += ",tb2.J201012 as tb2_J201012"
        strSQL += ",tb2.J201013 as tb2_J201013"
        strSQL += ",tb2.J201014 as tb2_J201014"
        strSQL += ",tb2.J201015 as tb2_J201015"

        strSQL += ",tb2.J201901 as tb2_J201901"
        strSQL += ",tb2.J201902 as tb2_J201902"
        strSQL += ",tb2.J201903 as tb2_J201903"
        strSQL += ",tb2.J201904 as tb2_J201904"
        strSQL += ",tb2.J201905 as tb2_J201905"
        strSQL += ",tb2.J201906 as tb2_J201906"
        strSQL += ",tb2.J201907 as tb2_J201907"
        strSQL += ",tb2.J201908 as tb2_J201908"
        strSQL += ",tb2.J201909 as tb2_J201909"
        strSQL += ",tb2.J201910 as tb2_J201910"
        strSQL += ",tb2.J201911 as tb2_J201911"
        strSQL += ",tb2.J201912 as tb2_J201912"
        strSQL += ",tb2.J201913 as tb2_J201913"
        strSQL += ",tb2.J201914 as tb2_J201914"
        strSQL += ",tb2.J201915 as tb2_J201915"

        ' tb3 supplies 9 groups of 15, which is 135 columns: groups 1 to 5, 7, 8, 0 and 9.
        strSQL += ",tb3.J301101 as tb3_J301101"
        strSQL += ",tb3.J301102 as tb3_J301102"
        strSQL += ",tb3.J301103 as tb3_J301103"
        strSQL += ",tb3.J301104 as tb3_J301104"
        strSQL += ",tb3.J301105 as tb3_J301105"
        strSQL += ",tb3.J301106 as tb3_J301106"
        strSQL += ",tb3.J301107 as tb3_J301107"
        strSQL += ",tb3.J301108 as tb3_J301108"
        strSQL += ",tb3.J301109 as tb3_J301109"
        strSQL += ",tb3.J301110 as tb3_J301110"
        strSQL += ",tb3.J301111 as tb3_J301111"
        strSQL += ",tb3.J301112 as tb3_J301112"
        strSQL += ",tb3.J301113 as tb3_J301113"
        strSQL += ",tb3.J301114 as tb3_J301114"
        strSQL += ",tb3.J301115 as tb3_J301115"

        strSQL += ",tb3.J301201 as tb3_J301201"
        strSQL += ",tb3.J301202 as tb3_J301202"
        strSQL += ",tb3.J301203 as tb3_J301203"
        strSQL += ",tb3.J301204 as tb3_J301204"
        strSQL += ",tb3.J301205 as tb3_J301205"
        strSQL += ",tb3.J301206 as tb3_J301206"
        strSQL += ",tb3.J301207 as tb3_J301207"
        strSQL += ",tb3.J301208 as tb3_J301208"
        strSQL += ",tb3.J301209 as tb3_J301209"
        strSQL += ",tb3.J301210 as tb3_J301210"
        strSQL += ",tb3.J301211 as tb3_J301211"
        strSQL += ",tb3.J301212 as tb3_J301212"
        strSQL += ",tb3.J301213 as tb3_J301213"
        strSQL += ",tb3.J301214 as tb3_J301214"
        strSQL += ",tb3.J301215 as tb3_J301215"

        strSQL += ",tb3.J301301 as tb3_J301301"
        strSQL += ",tb3.J301302 as tb3_J301302"
        strSQL += ",tb3.J301303 as tb3_J301303"
        strSQL += ",tb3.J301304 as tb3_J301304"
        strSQL += ",tb3.J301305 as tb3_J301305"
        strSQL += ",tb3.J301306 as tb3_J301306"
        strSQL += ",tb3.J301307 as tb3_J301307"
        strSQL += ",tb3.J301308 as tb3_J301308"
        strSQL += ",tb3.J301309 as tb3_J301309"
        strSQL += ",tb3.J301310 as tb3_J301310"
        strSQL += ",tb3.J301311 as tb3_J301311"
        strSQL += ",tb3.J301312 as tb3_J301312"
        strSQL += ",tb3.J301313 as tb3_J301313"
        strSQL += ",tb3.J301314 as tb3_J301314"
        strSQL += ",tb3.J301315 as tb3_J301315"

        strSQL += ",tb3.J301401 as tb3_J301401"
        strSQL += ",tb3.J301402 as tb3_J301402"
        strSQL += ",tb3.J301403 as tb3_J301403"
        strSQL += ",tb3.J301404 as tb3_J301404"
        strSQL += ",tb3.J301405 as tb3_J301405"
        strSQL += ",tb3.J301406 as tb3_J301406"
        strSQL += ",tb3.J301407 as tb3_J301407"
        strSQL += ",tb3.J301408 as tb3_J301408"
        strSQL += ",tb3.J301409 as tb3_J301409"
        strSQL += ",tb3.J301410 as tb3_J301410"
        strSQL += ",tb3.J301411 as tb3_J301411"
        strSQL += ",tb3.J301412 as tb3_J301412"
        strSQL += ",tb3.J301413 as tb3_J301413"
        strSQL += ",tb3.J301414 as tb3_J301414"
        strSQL += ",tb3.J301415 as tb3_J301415"

        strSQL += ",tb3.J301501 as tb3_J301501"
        strSQL += ",tb3.J301502 as tb3_J301502"
        strSQL += ",tb3.J301503 as tb3_J301503"
        strSQL += ",tb3.J301504 as tb3_J301504"
        strSQL += ",tb3.J301505 as tb3_J301505"
        strSQL += ",tb3.J301506 as tb3_J301506"
        strSQL += ",tb3.J301507 as tb3_J301507"
        strSQL += ",tb3.J301508 as tb3_J301508"
        strSQL += ",tb3.J301509 as tb3_J301509"
        strSQL += ",tb3.J301510 as tb3_J301510"
        strSQL += ",tb3.J301511 as tb3_J301511"
        strSQL += ",tb3.J301512 as tb3_J301512"
        strSQL += ",tb3.J301513 as tb3_J301513"
        strSQL += ",tb3.J301514 as tb3_J301514"
        strSQL += ",tb3.J301515 as tb3_J301515"

        ' For tb3 the list goes straight from group 5 to group 7. No J3016xx columns are selected.
        strSQL += ",tb3.J301701 as tb3_J301701"
        strSQL += ",tb3.J301702 as tb3_J301702"
        strSQL += ",tb3.J301703 as tb3_J301703"
        strSQL += ",tb3.J301704 as tb3_J301704"
        strSQL += ",tb3.J301705 as tb3_J301705"
        strSQL += ",tb3.J301706 as tb3_J301706"
        strSQL += ",tb3.J301707 as tb3_J301707"
        strSQL += ",tb3.J301708 as tb3_J301708"
        strSQL += ",tb3.J301709 as tb3_J301709"
        strSQL += ",tb3.J301710 as tb3_J301710"
        strSQL += ",tb3.J301711 as tb3_J301711"
        strSQL += ",tb3.J301712 as tb3_J301712"
        strSQL += ",tb3.J301713 as tb3_J301713"
        strSQL += ",tb3.J301714 as tb3_J301714"
        strSQL += ",tb3.J301715 as tb3_J301715"

        strSQL += ",tb3.J301801 as tb3_J301801"
        strSQL += ",tb3.J301802 as tb3_J301802"
        strSQL += ",tb3.J301803 as tb3_J301803"
        strSQL += ",tb3.J301804 as tb3_J301804"
        strSQL += ",tb3.J301805 as tb3_J301805"
        strSQL += ",tb3.J301806 as tb3_J301806"
        strSQL += ",tb3.J301807 as tb3_J301807"
        strSQL += ",tb3.J301808 as tb3_J301808"
        strSQL += ",tb3.J301809 as tb3_J301809"
        strSQL += ",tb3.J301810 as tb3_J301810"
        strSQL += ",tb3.J301811 as tb3_J301811"
        strSQL += ",tb3.J301812 as tb3_J301812"
        strSQL += ",tb3.J301813 as tb3_J301813"
        strSQL += ",tb3.J301814 as tb3_J301814"
        strSQL += ",tb3.J301815 as tb3_J301815"

        strSQL += ",tb3.J301001 as tb3_J301001"
        strSQL += ",tb3.J301002 as tb3_J301002"
        strSQL += ",tb3.J301003 as tb3_J301003"
        strSQL += ",tb3.J301004 as tb3_J301004"
        strSQL += ",tb3.J301005 as tb3_J301005"
        strSQL += ",tb3.J301006 as tb3_J301006"
        strSQL += ",tb3.J301007 as tb3_J301007"
        strSQL += ",tb3.J301008 as tb3_J301008"
        strSQL += ",tb3.J301009 as tb3_J301009"
        strSQL += ",tb3.J301010 as tb3_J301010"
        strSQL += ",tb3.J301011 as tb3_J301011"
        strSQL += ",tb3.J301012 as tb3_J301012"
        strSQL += ",tb3.J301013 as tb3_J301013"
        strSQL += ",tb3.J301014 as tb3_J301014"
        strSQL += ",tb3.J301015 as tb3_J301015"

        strSQL += ",tb3.J301901 as tb3_J301901"
        strSQL += ",tb3.J301902 as tb3_J301902"
        strSQL += ",tb3.J301903 as tb3_J301903"
        strSQL += ",tb3.J301904 as tb3_J301904"
        strSQL += ",tb3.J301905 as tb3_J301905"
        strSQL += ",tb3.J301906 as tb3_J301906"
        strSQL += ",tb3.J301907 as tb3_J301907"
        strSQL += ",tb3.J301908 as tb3_J301908"
        strSQL += ",tb3.J301909 as tb3_J301909"
        strSQL += ",tb3.J301910 as tb3_J301910"
        strSQL += ",tb3.J301911 as tb3_J301911"
        strSQL += ",tb3.J301912 as tb3_J301912"
        strSQL += ",tb3.J301913 as tb3_J301913"
        strSQL += ",tb3.J301914 as tb3_J301914"
        strSQL += ",tb3.J301915 as tb3_J301915"

        ' tb4 has the same 9-group, 135-column layout as tb3. Together with tb1 and tb2, the
        ' select list holds 600 figure columns plus the 3 keys.
        strSQL += ",tb4.J401101 as tb4_J401101"
        strSQL += ",tb4.J401102 as tb4_J401102"
        strSQL += ",tb4.J401103 as tb4_J401103"
        strSQL += ",tb4.J401104 as tb4_J401104"
        strSQL += ",tb4.J401105 as tb4_J401105"
        strSQL += ",tb4.J401106 as tb4_J401106"
        strSQL += ",tb4.J401107 as tb4_J401107"
        strSQL += ",tb4.J401108 as tb4_J401108"
        strSQL += ",tb4.J401109 as tb4_J401109"
        strSQL += ",tb4.J401110 as tb4_J401110"
        strSQL += ",tb4.J401111 as tb4_J401111"
        strSQL += ",tb4.J401112 as tb4_J401112"
        strSQL += ",tb4.J401113 as tb4_J401113"
        strSQL += ",tb4.J401114 as tb4_J401114"
        strSQL += ",tb4.J401115 as tb4_J401115"

        strSQL += ",tb4.J401201 as tb4_J401201"
        strSQL += ",tb4.J401202 as tb4_J401202"
        strSQL += ",tb4.J401203 as tb4_J401203"
        strSQL += ",tb4.J401204 as tb4_J401204"
        strSQL += ",tb4.J401205 as tb4_J401205"
        strSQL += ",tb4.J401206 as tb4_J401206"
        strSQL += ",tb4.J401207 as tb4_J401207"
        strSQL += ",tb4.J401208 as tb4_J401208"
        strSQL += ",tb4.J401209 as tb4_J401209"
        strSQL += ",tb4.J401210 as tb4_J401210"
        strSQL += ",tb4.J401211 as tb4_J401211"
        strSQL += ",tb4.J401212 as tb4_J401212"
        strSQL += ",tb4.J401213 as tb4_J401213"
        strSQL += ",tb4.J401214 as tb4_J401214"
        strSQL += ",tb4.J401215 as tb4_J401215"

        strSQL += ",tb4.J401301 as tb4_J401301"
        strSQL += ",tb4.J401302 as tb4_J401302"
        strSQL += ",tb4.J401303 as tb4_J401303"
        strSQL += ",tb4.J401304 as tb4_J401304"
        strSQL += ",tb4.J401305 as tb4_J401305"
        strSQL += ",tb4.J401306 as tb4_J401306"
        strSQL += ",tb4.J401307 as tb4_J401307"
        strSQL += ",tb4.J401308 as tb4_J401308"
        strSQL += ",tb4.J401309 as tb4_J401309"
        strSQL += ",tb4.J401310 as tb4_J401310"
        strSQL += ",tb4.J401311 as tb4_J401311"
        strSQL += ",tb4.J401312 as tb4_J401312"
        strSQL += ",tb4.J401313 as tb4_J401313"
        strSQL += ",tb4.J401314 as tb4_J401314"
        strSQL += ",tb4.J401315 as tb4_J401315"

        strSQL += ",tb4.J401401 as tb4_J401401"
        strSQL += ",tb4.J401402 as tb4_J401402"
        strSQL += ",tb4.J401403 as tb4_J401403"
        strSQL += ",tb4.J401404 as tb4_J401404"
        strSQL += ",tb4.J401405 as tb4_J401405"
        strSQL += ",tb4.J401406 as tb4_J401406"
        strSQL += ",tb4.J401407 as tb4_J401407"
        strSQL += ",tb4.J401408 as tb4_J401408"
        strSQL += ",tb4.J401409 as tb4_J401409"
        strSQL += ",tb4.J401410 as tb4_J401410"
        strSQL += ",tb4.J401411 as tb4_J401411"
        strSQL += ",tb4.J401412 as tb4_J401412"
        strSQL += ",tb4.J401413 as tb4_J401413"
        strSQL += ",tb4.J401414 as tb4_J401414"
        strSQL += ",tb4.J401415 as tb4_J401415"

        strSQL += ",tb4.J401501 as tb4_J401501"
        strSQL += ",tb4.J401502 as tb4_J401502"
        strSQL += ",tb4.J401503 as tb4_J401503"
        strSQL += ",tb4.J401504 as tb4_J401504"
        strSQL += ",tb4.J401505 as tb4_J401505"
        strSQL += ",tb4.J401506 as tb4_J401506"
        strSQL += ",tb4.J401507 as tb4_J401507"
        strSQL += ",tb4.J401508 as tb4_J401508"
        strSQL += ",tb4.J401509 as tb4_J401509"
        strSQL += ",tb4.J401510 as tb4_J401510"
        strSQL += ",tb4.J401511 as tb4_J401511"
        strSQL += ",tb4.J401512 as tb4_J401512"
        strSQL += ",tb4.J401513 as tb4_J401513"
        strSQL += ",tb4.J401514 as tb4_J401514"
        strSQL += ",tb4.J401515 as tb4_J401515"

        ' For tb4 the list goes straight from group 5 to group 7. No J4016xx columns are selected.
        strSQL += ",tb4.J401701 as tb4_J401701"
        strSQL += ",tb4.J401702 as tb4_J401702"
        strSQL += ",tb4.J401703 as tb4_J401703"
        strSQL += ",tb4.J401704 as tb4_J401704"
        strSQL += ",tb4.J401705 as tb4_J401705"
        strSQL += ",tb4.J401706 as tb4_J401706"
        strSQL += ",tb4.J401707 as tb4_J401707"
        strSQL += ",tb4.J401708 as tb4_J401708"
        strSQL += ",tb4.J401709 as tb4_J401709"
        strSQL += ",tb4.J401710 as tb4_J401710"
        strSQL += ",tb4.J401711 as tb4_J401711"
        strSQL += ",tb4.J401712 as tb4_J401712"
        strSQL += ",tb4.J401713 as tb4_J401713"
        strSQL += ",tb4.J401714 as tb4_J401714"
        strSQL += ",tb4.J401715 as tb4_J401715"

        strSQL += ",tb4.J401801 as tb4_J401801"
        strSQL += ",tb4.J401802 as tb4_J401802"
        strSQL += ",tb4.J401803 as tb4_J401803"
        strSQL += ",tb4.J401804 as tb4_J401804"
        strSQL += ",tb4.J401805 as tb4_J401805"
        strSQL += ",tb4.J401806 as tb4_J401806"
        strSQL += ",tb4.J401807 as tb4_J401807"
        strSQL += ",tb4.J401808 as tb4_J401808"
        strSQL += ",tb4.J401809 as tb4_J401809"
        strSQL += ",tb4.J401810 as tb4_J401810"
        strSQL += ",tb4.J401811 as tb4_J401811"
        strSQL += ",tb4.J401812 as tb4_J401812"
        strSQL += ",tb4.J401813 as tb4_J401813"
        strSQL += ",tb4.J401814 as tb4_J401814"
        strSQL += ",tb4.J401815 as tb4_J401815"

        strSQL += ",tb4.J401001 as tb4_J401001"
        strSQL += ",tb4.J401002 as tb4_J401002"
        strSQL += ",tb4.J401003 as tb4_J401003"
        strSQL += ",tb4.J401004 as tb4_J401004"
        strSQL += ",tb4.J401005 as tb4_J401005"
        strSQL += ",tb4.J401006 as tb4_J401006"
        strSQL += ",tb4.J401007 as tb4_J401007"
        strSQL += ",tb4.J401008 as tb4_J401008"
        strSQL += ",tb4.J401009 as tb4_J401009"
        strSQL += ",tb4.J401010 as tb4_J401010"
        strSQL += ",tb4.J401011 as tb4_J401011"
        strSQL += ",tb4.J401012 as tb4_J401012"
        strSQL += ",tb4.J401013 as tb4_J401013"
        strSQL += ",tb4.J401014 as tb4_J401014"
        strSQL += ",tb4.J401015 as tb4_J401015"

        ' This is the last group taken from the four JISYFINP tables. The columns that follow are
        ' lookups and master data rather than tb columns.
        strSQL += ",tb4.J401901 as tb4_J401901"
        strSQL += ",tb4.J401902 as tb4_J401902"
        strSQL += ",tb4.J401903 as tb4_J401903"
        strSQL += ",tb4.J401904 as tb4_J401904"
        strSQL += ",tb4.J401905 as tb4_J401905"
        strSQL += ",tb4.J401906 as tb4_J401906"
        strSQL += ",tb4.J401907 as tb4_J401907"
        strSQL += ",tb4.J401908 as tb4_J401908"
        strSQL += ",tb4.J401909 as tb4_J401909"
        strSQL += ",tb4.J401910 as tb4_J401910"
        strSQL += ",tb4.J401911 as tb4_J401911"
        strSQL += ",tb4.J401912 as tb4_J401912"
        strSQL += ",tb4.J401913 as tb4_J401913"
        strSQL += ",tb4.J401914 as tb4_J401914"
        strSQL += ",tb4.J401915 as tb4_J401915"

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '月別集計表F12タブ
        strSQL += ",(select J1501 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1501"
        ' Each of these columns is its own scalar subquery on JISY08F122Z, keyed by the outer
        ' row's NENDO, TCD and HCD. With no matching row the column is null. With more than one
        ' matching row, the database raises an error, the whole query fails, and the failure
        ' surfaces as a JMsgBox alert.
        strSQL += ",(select J1502 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1502"
        strSQL += ",(select J1503 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1503"
        ' Unlike the tb columns, these aliases carry no table prefix. Each alias is the bare
        ' column name, so the report reads this one as J1311.
        strSQL += ",(select J1311 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1311"

        ' The J1 and J2 sets each take 9 columns, J15xx or J25xx plus J1311 or J2311. The J3 and
        ' J4 sets take 7 each, with no J3311, J4311, J3506 or J4506 selected.
        strSQL += ",(select J1504 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1504"
        strSQL += ",(select J1505 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1505"
        strSQL += ",(select J1506 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1506"
        strSQL += ",(select J1508 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1508"

        strSQL += ",(select J1509 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1509"
        ' The J2 set starts here in the middle of a line pair. Its columns keep the same digit
        ' pattern as the J1 set.
        strSQL += ",(select J2501 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2501"

        strSQL += ",(select J2502 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2502"
        strSQL += ",(select J2503 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2503"
        strSQL += ",(select J2311 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2311"

        strSQL += ",(select J2504 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2504"

        strSQL += ",(select J2505 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2505"
        strSQL += ",(select J2506 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2506"
        strSQL += ",(select J2508 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2508"

        strSQL += ",(select J2509 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2509"

        ' The J3 set has no J3506 and no J3311. The report can only read the J3 fields that are
        ' selected here.
        strSQL += ",(select J3501 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3501"
        strSQL += ",(select J3502 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3502"
        strSQL += ",(select J3503 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3503"

        strSQL += ",(select J3504 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3504"
        strSQL += ",(select J3505 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3505"

        strSQL += ",(select J3508 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3508"

        strSQL += ",(select J3509 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3509"

        ' The J4 set has the same 7 columns as the J3 set, with 4 in place of 3.
        strSQL += ",(select J4501 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4501"
        strSQL += ",(select J4502 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4502"
        strSQL += ",(select J4503 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4503"

        strSQL += ",(select J4504 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4504"
        strSQL += ",(select J4505 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4505"
        strSQL += ",(select J4508 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4508"
        ' Counting J0151 below, there are 33 such lookups. Every one reads the same JISY08F122Z
        ' row separately for each output row.
        strSQL += ",(select J4509 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4509"

        '計算不能理由
        strSQL += ",(select J0151 from JISY08F122Z where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J0151"
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        strSQL += ", hm1.TNM as hm1_TNM"          '20200217156-034++ 
        ' hm1 and tm1 both have a TNM column. The table prefix in the aliases keeps hm1_TNM and
        ' tm1_TNM apart in the result.
        strSQL += ", hm1.HNM as hm1_HNM"          '20200217156-034++
        ' Comes from the prefecture master row. It is null when 都道府県ﾏｽﾀ has no row for the
        ' prefecture.
        strSQL += ", tm1.TNM as tm1_TNM"          '20200217156-034++
        ' Shows the old code when oldhcd is above zero, otherwise the current code, as 3 digits.
        ' For example, oldhcd 0 and hcd 7 gives "007", and oldhcd 12 gives "012". FM stops to_char
        ' from adding a leading sign space. With no matching 保険者マスタ row, the result is null.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end" _
                                           & " as hm1_hcd"           '20200217156-034++

        ' These three come from the jm1 derived table, which only matches 状況F rows whose DIV is
        ' 'J'. When no such row exists, all three are null.
        strSQL += ", jm1.印刷F as jm1_印刷F"      '20200217156-034++
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"       '20200217156-034++
        ' to_char gives a 24-hour time such as 13:05:09, so the report receives text rather than a
        ' time value. A null ﾁｪｯｸ時間 stays null.
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"       '20200217156-034++

        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE to EDATE range covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' stuki. Each date is compared as yyyyMMdd text, so 2020-02-01 becomes '20200201'. No
        ' covering row gives nulls, and more than one covering row repeats the insurer's row. gm3
        ' depends on stuki, so stuki must be computed before these joins are appended.
        strSQL += ", gm1.GENGO as gm1_GENGO"       '20200217156-034++
        ' Only GENGO and SDATE are returned for each of the three dates. EDATE is used only in the
        ' join conditions and is not selected.
        strSQL += ", gm1.SDATE as gm1_SDATE"       '20200217156-034++
        strSQL += ", gm2.GENGO as gm2_GENGO"      '20200217156-034++
        strSQL += ", gm2.SDATE as gm2_SDATE"      '20200217156-034++
        strSQL += ", gm3.GENGO as gm3_GENGO"      '20200217156-034++
        strSQL += ", gm3.SDATE as gm3_SDATE"      '20200217156-034++

        ' In VB, And binds tighter than Or, so this reads as "1 to 299, or 0, or 999". Those
        ' insurer numbers go back 3 months from gﾈﾝｹﾞﾂ, and all others go back 2. For example,
        ' gﾈﾝｹﾞﾂ 2020-03-01 with insurer 100 gives 2019-12-01, and with insurer 300 gives
        ' 2020-01-01. DateAdd clamps to the month's last day, so 2020-05-31 minus 3 months is
        ' 2020-02-29.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or
                                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki goes into the SQL as a quoted literal using the current culture's default Date
        ' text, not the yyyyMMdd form used for the GENGO joins. The report therefore receives it
        ' as text in that format.
        strSQL += ",'" & stuki & "' as stuki"

        ' tb1 is the driving table. Its keys feed every join and every JISY08F122Z lookup, and the
        ' where clause filters on its NENDO and TCD.
        strSQL += " from JISYFINP1 as tb1"
        ' These are inner joins, so an insurer is listed only when JISYFINP1 through JISYFINP4 all
        ' hold a row with the same NENDO, TCD and HCD.
        strSQL += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Matching on all three keys keeps each tb1 row paired with the tb3 row for the same
        ' fiscal year, as long as JISYFINP3 holds one row per key. Leaving out NENDO would also
        ' join other years' rows.
        strSQL += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        ' tb4 is joined on the same three keys as tb2 and tb3, so an insurer missing from
        ' JISYFINP4 drops out of the report entirely.
        strSQL += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        ' Left joins keep an insurer's row even without a master entry. Its names then come back
        ' null.
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD" &
                                         " and  hm1.HCD = tb1.HCD"  '20200217156-034++
        ' This is matched on TCD alone, so 都道府県ﾏｽﾀ must hold one row per prefecture, or each
        ' insurer row is repeated.
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"  '20200217156-034++

        ' The grouping collapses identical 状況F rows, and DIV='J' is part of the join, so insurers
        ' without such a row still appear with null status columns. If an insurer has more than
        ' one distinct 印刷F, ﾁｪｯｸ日付 or ﾁｪｯｸ時間 combination, the insurer appears once per
        ' combination.
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間" _
                                           & " from 状況F" & _
                                           " group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間)" _
                                           & " as jm1" & _
                                           " on jm1.NENDO=tb1.NENDO" _
                                        & " and jm1.TCD=tb1.TCD" _
                                        & " and jm1.HCD=tb1.HCD" _
                                        & " and jm1.DIV='J'" '20200217156-034++

        '年号マスタ1
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" & _
                                    " AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '年号マスタ2
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" & _
                                    " AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        '年号マスタ3
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "'" & _
                                    " AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' Only the prefecture filters the rows, so every insurer in the prefecture for that fiscal
        ' year is listed. gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ only affects stuki. NENDO is compared against gﾈﾝﾄﾞ turned
        ' into text by the current culture's default Date format, and that text sits inside
        ' quotes. TCD is compared as a bare number.
        strSQL += " " & " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" &
                  " " & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        ' Rows are sorted by the current code tb1.hcd, not by the displayed hm1_hcd. An insurer
        ' shown with an old code therefore keeps its current-code position.
        strSQL += " order by tb1.hcd"          '20200217156-034++
        strSQL += ";"

        ' Assigning to the function name sets its return value, so the complete statement, ending
        ' in a semicolon, goes back to Page_Load.
        Sql_Select_Set = strSQL

    End Function

    ''' <summary>
    ''' Writes a script block straight into the response, with pMsg1 and pMsg2 placed inside a
    ''' single-quoted JavaScript string.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        'エラーメッセージを表示する
        Dim buf As String
        ' Only the general Catch in Page_Load calls this, passing the method name and the
        ' exception message. The script is written ahead of the page's own markup, which still
        ' renders afterwards because this path does not end the response. The browser therefore
        ' shows the alert and then the page.
        buf = "<script language=javascript>"

        'JavaScript部分（アラート表示）
        buf += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"

        ' Between the two encoded parts, the VB string holds a literal backslash followed by n,
        ' which JavaScript reads as a line break. The alert therefore shows "Page_Load" on one
        ' line and the exception message on the next. JavaScriptStringEncode escapes quotes and
        ' backslashes in both parts, so a message containing an apostrophe does not close the
        ' single-quoted string early.
        buf += "</script>"
        'JavaScriptをレスポンスに書き込む
        Response.Write(buf)

    End Sub

End Class
