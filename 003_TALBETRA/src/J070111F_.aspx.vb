' Turns one request into a PDF of a fixed report form listing every insurer of one prefecture and
' fiscal year. Page_Load takes the parameter structure from the session and copies it into page
' fields. It then calls Sql_Select_Set, which reads those fields rather than the structure to
' build one SELECT text, so the copying must come first. The query runs through OdbcDbIf, and its
' first table is bound under the name DataSet1 to the local report of ReportViewer1, which is
' reset, loaded, rendered as PDF and written as the whole response. A failure after the connection
' object exists is shown as a browser alert through JMsgBox, and the connection is closed on every
' path through the Try.
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.Reporting.WebForms

Partial Public Class J070111F印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' This page has no interactive content. Each load reads the session parameters, runs one query
    ''' and sends the report back as a PDF.
    ''' </summary>
    Dim guserid As String

    ''' <summary>
    ''' Prefecture number from the session. It goes into the where clause unquoted, so every row
    ''' returned has this TCD, and gchkkey formats it with at least two digits.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer        '//都道府県番号(zeroP2)
    ''' <summary>
    ''' Insurer number from the session. The query does not filter on it. Sql_Select_Set uses it to
    ''' decide whether stuki lies three or two months before gﾈﾝｹﾞﾂ, and gchkkey formats it with at
    ''' least three digits.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer          '//保険者番号(zeroP3)
    ''' <summary>
    ''' Year-month date from the session. It is the base from which stuki is counted back, and it
    ''' fixes which GENGO row gm2 matches, compared as yyyyMMdd text.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date              '//年月(西暦/月付日)
    ''' <summary>
    ''' Fiscal-year date from the session. It picks the NENDO read by the where clause and fixes the
    ''' GENGO row for gm1. It is also the centre of the eleven Wareki labels: the year itself, five
    ''' years after and five years before.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date               '//年度(西暦/月付日)
    ''' <summary>
    ''' Data kind from the session, written with two digits at the end of gchkkey.
    ''' </summary>
    Dim gdiv As Integer                     '//データ識別(zerop2)
    Dim gmenu As String                     '//編集画面のパス
    Dim gikbn1 As Integer                   '//追加項目（１）
    Dim gikbn2 As Integer                   '//追加項目（２）
    Dim gikbn3 As Integer                   '//追加項目（３）
    ''' <summary>
    ''' Processing kind from the session. It is written between single quotes as the KBN value of
    ''' every JISY08KF712 subquery. Only the exact text "7111" fills the form title and the year
    ''' caption.
    ''' </summary>
    Dim gskbn1 As String                    '//処理区分１
    Dim gskbn2 As String                    '//処理区分２
    Dim gskbn3 As String                    '//処理区分３
    ''' <summary>
    ''' Check key built in Page_Load from five session values. Its layout and length are traced
    ''' where it is assigned.
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' An upper bound of 8 gives nine elements, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Shared helper whose GetWareki turns each date into the era-year text placed in the Wareki
    ''' columns.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced by the session's structure on each load. When the session holds none, the redirect
    ''' ends the request before any field of this one is copied.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    '/* **************************************************************** */
    '/*  処理名：ﾒｲﾝ                                                    */
    '/*                                                                  */
    '/*  機能：　起動時に実行                                            */
    '/*                                                                  */
    '/*                                                                  */
    '/* **************************************************************** */
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Entry point. Without session parameters the user goes to login with mode=timeout.
        ' Otherwise the query result is rendered through the local report and written as the whole
        ' response.
        Dim s_Root As String
        ' ODBC access wrapper. It is created before the Try, so the Finally block always has an
        ' object to disconnect.
        Dim DbAccess As OdbcDbIf
        ' Receives the query result, whose first table alone feeds the report.
        Dim ds As DataSet
        ' The only data source handed to the local report. Its Name ties it to the dataset
        ' declared in the report definition.
        Dim rds As ReportDataSource

        '//パラメタ情報取得
        If Session("Param") Is Nothing Then
            '// タイムアウトによりログインページに遷移
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' CType requires the session object to be a Param_Struct. Any other type raises
            ' InvalidCastException here, outside the Try, so the error is not turned into an alert
            ' and the connection has not been opened yet.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Response.Redirect without a second argument ends the request the same way, so the
        ' copying below only runs when a Param structure is in the session.
        guserid = pm.guserid
        ' Sql_Select_Set reads these page fields, not pm, so all of them must be filled before it
        ' is called. Example: if gﾈﾝﾄﾞ were copied after the call, the query would use Date's
        ' default value for NENDO, the Wareki labels and gm1.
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
        ' Concatenates fiscal year, year-month, two-digit prefecture, three-digit insurer and
        ' two-digit data kind. Example: fiscal year 2019-04-01, month 2020-03-01, prefecture 5,
        ' insurer 12 and kind 1 give "2019" "202003" "05" "012" "01", i.e. "20192020030501201" (17
        ' characters). A prefecture above 99 or an insurer above 999 gets more digits and
        ' lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'パスの取得  
        s_Root = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")


        ' Created outside the Try, so Disconnect in Finally runs on the same object even when
        ' Connect throws.
        DbAccess = New OdbcDbIf
        ' This empty DataSet is replaced by whatever ExecuteSql3 returns. It stays in place only
        ' when the Try fails before that assignment.
        ds = New DataSet("DataSet1")
        ' Its Name and Value are filled inside the Try, after the report control has been reset.
        rds = New ReportDataSource

        'SELECT文設定
        Dim StrSql As String
        ' Built outside the Try, so an exception while building the text is not turned into an
        ' alert.
        StrSql = Sql_Select_Set()

        ' Connecting, querying, loading the report, rendering and writing all sit in this block. A
        ' failure in any of them goes to JMsgBox, and Finally still disconnects.
        Try
            ' When the connection cannot be made, control goes straight to the general Catch, no
            ' query is run and no report is built.
            DbAccess.Connect("kokuho", "kokuho", "kokuho", -1)

            ' The whole SELECT text, including its closing semicolon, is passed as one statement.
            ' If the result holds no tables, Tables(0) below throws and the user sees the alert. A
            ' table with no rows is still bound and rendered.
            ds = DbAccess.ExecuteSql3(StrSql, -1)

            ' Reset clears any report definition and data sources left on the control, so the one
            ' data source added below is the only one.
            ReportViewer1.Reset()

            ' The .rdlc file must sit in the application's root folder on disk, which s_Root
            ' holds.
            ReportViewer1.LocalReport.ReportPath = s_Root + "J070111F印.rdlc"

            ' This name must match the dataset name declared in the report definition. The
            ' report's fields bind to the column aliases built in Sql_Select_Set, so renaming
            ' either this name or an alias breaks the binding.
            rds.Name = "DataSet1"
            ' Only the first table of the result is bound to the report.
            rds.Value = ds.Tables(0)

            ' Added after Reset and after ReportPath is set. Adding it before Reset would let
            ' Reset clear it again, and the report would render without data.
            ReportViewer1.LocalReport.DataSources.Add(rds)

            Dim mimeType As String
            Dim encoding As String
            Dim extension As String
            Dim streams As String()
            Dim warnings As Warning()

            ' Nothing for device info renders with the page settings stored in the report. The
            ' five trailing arguments are output parameters that Render fills, and only the
            ' returned bytes are used.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render( _
                "PDF", _
                Nothing, _
                mimeType, _
                encoding, _
                extension, _
                streams, _
                warnings)

            ' The content type is set just before the bytes are written, so only the success path
            ' answers as a PDF. No Content-Disposition header is added here.
            Response.ContentType = "Application/pdf"
            ' Writes the rendered PDF as raw bytes. Response.End then stops the page from
            ' appending its own markup after the PDF.
            Response.BinaryWrite(bytes)
            ' Response.End ends the request by raising ThreadAbortException. The empty Catch below
            ' takes that exception so the normal end of the request is not passed to JMsgBox as an
            ' error.
            Response.End()

            ds.Dispose()
            rds = Nothing
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure is reported to the browser as a JavaScript alert headed
            ' "Page_Load", and no PDF is sent.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path through the Try: after a successful send ended by
            ' ThreadAbortException, after the alert, and after a failed Connect.
            DbAccess.Disconnect()
        End Try

    End Sub
    '/* **************************************************************** */
    '/*  処理名：SELECT文設定                                            */
    '/*                                                                  */
    '/*  機能：　SELECT文設定                                            */
    '/*                                                                  */
    '/*                                                                  */
    '/* **************************************************************** */
    Private Function Sql_Select_Set() As String
        ' Builds one SELECT that returns a row per insurer of the session's prefecture and fiscal
        ' year. The row holds the four JISYFINP tables side by side, names from the masters,
        ' values from JISY08KF712, era labels and status columns. Values from the session are
        ' written into the text itself.
        Dim Sql As String = ""

        ' Every column is aliased with its table prefix so names stay unique across the four
        ' tables. The report's fields are bound by these alias names.
        Sql = "select "
        ' The key columns come from tb1 alone. The inner joins force tb2 to tb4 to hold equal
        ' NENDO, TCD and HCD, so selecting theirs as well would repeat the same values. For
        ' example, tb1.TCD as tb1_TCD yields a result column named tb1_TCD.
        Sql += " tb1.TCD as tb1_TCD"
        Sql += ",tb1.HCD as tb1_HCD"
        Sql += ",tb1.NENDO as tb1_NENDO"
        ' tb1 contributes 165 value columns in eleven runs of fifteen. Each run ends in 01 to 15,
        ' and this first run is J1011.
        Sql += ",tb1.J101101 as tb1_J101101"
        Sql += ",tb1.J101102 as tb1_J101102"
        Sql += ",tb1.J101103 as tb1_J101103"
        Sql += ",tb1.J101104 as tb1_J101104"
        Sql += ",tb1.J101105 as tb1_J101105"
        Sql += ",tb1.J101106 as tb1_J101106"
        Sql += ",tb1.J101107 as tb1_J101107"
        Sql += ",tb1.J101108 as tb1_J101108"
        Sql += ",tb1.J101109 as tb1_J101109"
        Sql += ",tb1.J101110 as tb1_J101110"
        Sql += ",tb1.J101111 as tb1_J101111"
        Sql += ",tb1.J101112 as tb1_J101112"
        Sql += ",tb1.J101113 as tb1_J101113"
        Sql += ",tb1.J101114 as tb1_J101114"
        Sql += ",tb1.J101115 as tb1_J101115"
        Sql += ",tb1.J101201 as tb1_J101201"
        Sql += ",tb1.J101202 as tb1_J101202"
        Sql += ",tb1.J101203 as tb1_J101203"
        Sql += ",tb1.J101204 as tb1_J101204"
        Sql += ",tb1.J101205 as tb1_J101205"
        Sql += ",tb1.J101206 as tb1_J101206"
        Sql += ",tb1.J101207 as tb1_J101207"
        Sql += ",tb1.J101208 as tb1_J101208"
        Sql += ",tb1.J101209 as tb1_J101209"
        Sql += ",tb1.J101210 as tb1_J101210"
        Sql += ",tb1.J101211 as tb1_J101211"
        Sql += ",tb1.J101212 as tb1_J101212"
        Sql += ",tb1.J101213 as tb1_J101213"
        Sql += ",tb1.J101214 as tb1_J101214"
        Sql += ",tb1.J101215 as tb1_J101215"
        Sql += ",tb1.J101301 as tb1_J101301"
        Sql += ",tb1.J101302 as tb1_J101302"
        Sql += ",tb1.J101303 as tb1_J101303"
        Sql += ",tb1.J101304 as tb1_J101304"
        Sql += ",tb1.J101305 as tb1_J101305"
        Sql += ",tb1.J101306 as tb1_J101306"
        Sql += ",tb1.J101307 as tb1_J101307"
        Sql += ",tb1.J101308 as tb1_J101308"
        Sql += ",tb1.J101309 as tb1_J101309"
        Sql += ",tb1.J101310 as tb1_J101310"
        Sql += ",tb1.J101311 as tb1_J101311"
        Sql += ",tb1.J101312 as tb1_J101312"
        Sql += ",tb1.J101313 as tb1_J101313"
        Sql += ",tb1.J101314 as tb1_J101314"
        Sql += ",tb1.J101315 as tb1_J101315"
        Sql += ",tb1.J101401 as tb1_J101401"
        Sql += ",tb1.J101402 as tb1_J101402"
        Sql += ",tb1.J101403 as tb1_J101403"
        Sql += ",tb1.J101404 as tb1_J101404"
        Sql += ",tb1.J101405 as tb1_J101405"
        Sql += ",tb1.J101406 as tb1_J101406"
        Sql += ",tb1.J101407 as tb1_J101407"
        Sql += ",tb1.J101408 as tb1_J101408"
        Sql += ",tb1.J101409 as tb1_J101409"
        Sql += ",tb1.J101410 as tb1_J101410"
        Sql += ",tb1.J101411 as tb1_J101411"
        Sql += ",tb1.J101412 as tb1_J101412"
        Sql += ",tb1.J101413 as tb1_J101413"
        Sql += ",tb1.J101414 as tb1_J101414"
        Sql += ",tb1.J101415 as tb1_J101415"
        ' The J1015 run. Its layout matches the runs before it: fifteen columns whose last two
        ' digits count from 01 to 15.
        Sql += ",tb1.J101501 as tb1_J101501"
        Sql += ",tb1.J101502 as tb1_J101502"
        Sql += ",tb1.J101503 as tb1_J101503"
        Sql += ",tb1.J101504 as tb1_J101504"
        Sql += ",tb1.J101505 as tb1_J101505"
        Sql += ",tb1.J101506 as tb1_J101506"
        Sql += ",tb1.J101507 as tb1_J101507"
        Sql += ",tb1.J101508 as tb1_J101508"
        Sql += ",tb1.J101509 as tb1_J101509"
        Sql += ",tb1.J101510 as tb1_J101510"
        Sql += ",tb1.J101511 as tb1_J101511"
        Sql += ",tb1.J101512 as tb1_J101512"
        Sql += ",tb1.J101513 as tb1_J101513"
        Sql += ",tb1.J101514 as tb1_J101514"
        Sql += ",tb1.J101515 as tb1_J101515"
        Sql += ",tb1.J101601 as tb1_J101601"
        Sql += ",tb1.J101602 as tb1_J101602"
        Sql += ",tb1.J101603 as tb1_J101603"
        Sql += ",tb1.J101604 as tb1_J101604"
        Sql += ",tb1.J101605 as tb1_J101605"
        Sql += ",tb1.J101606 as tb1_J101606"
        Sql += ",tb1.J101607 as tb1_J101607"
        Sql += ",tb1.J101608 as tb1_J101608"
        Sql += ",tb1.J101609 as tb1_J101609"
        Sql += ",tb1.J101610 as tb1_J101610"
        Sql += ",tb1.J101611 as tb1_J101611"
        Sql += ",tb1.J101612 as tb1_J101612"
        Sql += ",tb1.J101613 as tb1_J101613"
        Sql += ",tb1.J101614 as tb1_J101614"
        Sql += ",tb1.J101615 as tb1_J101615"
        Sql += ",tb1.J101701 as tb1_J101701"
        Sql += ",tb1.J101702 as tb1_J101702"
        Sql += ",tb1.J101703 as tb1_J101703"
        Sql += ",tb1.J101704 as tb1_J101704"
        Sql += ",tb1.J101705 as tb1_J101705"
        Sql += ",tb1.J101706 as tb1_J101706"
        Sql += ",tb1.J101707 as tb1_J101707"
        Sql += ",tb1.J101708 as tb1_J101708"
        Sql += ",tb1.J101709 as tb1_J101709"
        Sql += ",tb1.J101710 as tb1_J101710"
        Sql += ",tb1.J101711 as tb1_J101711"
        Sql += ",tb1.J101712 as tb1_J101712"
        Sql += ",tb1.J101713 as tb1_J101713"
        Sql += ",tb1.J101714 as tb1_J101714"
        Sql += ",tb1.J101715 as tb1_J101715"
        Sql += ",tb1.J101801 as tb1_J101801"
        Sql += ",tb1.J101802 as tb1_J101802"
        Sql += ",tb1.J101803 as tb1_J101803"
        Sql += ",tb1.J101804 as tb1_J101804"
        Sql += ",tb1.J101805 as tb1_J101805"
        Sql += ",tb1.J101806 as tb1_J101806"
        Sql += ",tb1.J101807 as tb1_J101807"
        Sql += ",tb1.J101808 as tb1_J101808"
        Sql += ",tb1.J101809 as tb1_J101809"
        Sql += ",tb1.J101810 as tb1_J101810"
        Sql += ",tb1.J101811 as tb1_J101811"
        Sql += ",tb1.J101812 as tb1_J101812"
        Sql += ",tb1.J101813 as tb1_J101813"
        Sql += ",tb1.J101814 as tb1_J101814"
        Sql += ",tb1.J101815 as tb1_J101815"
        ' This run uses the prefix J1161 instead of continuing as J1019. It follows the J1018 run,
        ' tb2 has a matching J2161 run, and tb3 and tb4 have none.
        Sql += ",tb1.J116101 as tb1_J116101"
        Sql += ",tb1.J116102 as tb1_J116102"
        Sql += ",tb1.J116103 as tb1_J116103"
        Sql += ",tb1.J116104 as tb1_J116104"
        Sql += ",tb1.J116105 as tb1_J116105"
        Sql += ",tb1.J116106 as tb1_J116106"
        Sql += ",tb1.J116107 as tb1_J116107"
        Sql += ",tb1.J116108 as tb1_J116108"
        Sql += ",tb1.J116109 as tb1_J116109"
        Sql += ",tb1.J116110 as tb1_J116110"
        Sql += ",tb1.J116111 as tb1_J116111"
        Sql += ",tb1.J116112 as tb1_J116112"
        Sql += ",tb1.J116113 as tb1_J116113"
        Sql += ",tb1.J116114 as tb1_J116114"
        Sql += ",tb1.J116115 as tb1_J116115"
        ' The J1010 run comes after J1161 and before J1019, out of numeric order. The report finds
        ' columns by their aliases, so the order of these lines does not change the binding.
        Sql += ",tb1.J101001 as tb1_J101001"
        Sql += ",tb1.J101002 as tb1_J101002"
        Sql += ",tb1.J101003 as tb1_J101003"
        Sql += ",tb1.J101004 as tb1_J101004"
        Sql += ",tb1.J101005 as tb1_J101005"
        Sql += ",tb1.J101006 as tb1_J101006"
        Sql += ",tb1.J101007 as tb1_J101007"
        Sql += ",tb1.J101008 as tb1_J101008"
        Sql += ",tb1.J101009 as tb1_J101009"
        Sql += ",tb1.J101010 as tb1_J101010"
        Sql += ",tb1.J101011 as tb1_J101011"
        Sql += ",tb1.J101012 as tb1_J101012"
        Sql += ",tb1.J101013 as tb1_J101013"
        Sql += ",tb1.J101014 as tb1_J101014"
        Sql += ",tb1.J101015 as tb1_J101015"
        Sql += ",tb1.J101901 as tb1_J101901"
        Sql += ",tb1.J101902 as tb1_J101902"
        Sql += ",tb1.J101903 as tb1_J101903"
        Sql += ",tb1.J101904 as tb1_J101904"
        Sql += ",tb1.J101905 as tb1_J101905"
        Sql += ",tb1.J101906 as tb1_J101906"
        Sql += ",tb1.J101907 as tb1_J101907"
        Sql += ",tb1.J101908 as tb1_J101908"
        Sql += ",tb1.J101909 as tb1_J101909"
        Sql += ",tb1.J101910 as tb1_J101910"
        Sql += ",tb1.J101911 as tb1_J101911"
        Sql += ",tb1.J101912 as tb1_J101912"
        Sql += ",tb1.J101913 as tb1_J101913"
        Sql += ",tb1.J101914 as tb1_J101914"
        Sql += ",tb1.J101915 as tb1_J101915"
        ' tb2 repeats tb1's layout with the J2 prefix: eleven runs of fifteen, 165 columns, in the
        ' same order, including a J2161 run and a late J2010 run.
        Sql += ",tb2.J201101 as tb2_J201101"
        Sql += ",tb2.J201102 as tb2_J201102"
        Sql += ",tb2.J201103 as tb2_J201103"
        Sql += ",tb2.J201104 as tb2_J201104"
        Sql += ",tb2.J201105 as tb2_J201105"
        Sql += ",tb2.J201106 as tb2_J201106"
        Sql += ",tb2.J201107 as tb2_J201107"
        Sql += ",tb2.J201108 as tb2_J201108"
        Sql += ",tb2.J201109 as tb2_J201109"
        Sql += ",tb2.J201110 as tb2_J201110"
        Sql += ",tb2.J201111 as tb2_J201111"
        Sql += ",tb2.J201112 as tb2_J201112"
        Sql += ",tb2.J201113 as tb2_J201113"
        Sql += ",tb2.J201114 as tb2_J201114"
        Sql += ",tb2.J201115 as tb2_J201115"
        Sql += ",tb2.J201201 as tb2_J201201"
        Sql += ",tb2.J201202 as tb2_J201202"
        Sql += ",tb2.J201203 as tb2_J201203"
        Sql += ",tb2.J201204 as tb2_J201204"
        Sql += ",tb2.J201205 as tb2_J201205"
        Sql += ",tb2.J201206 as tb2_J201206"
        Sql += ",tb2.J201207 as tb2_J201207"
        Sql += ",tb2.J201208 as tb2_J201208"
        Sql += ",tb2.J201209 as tb2_J201209"
        Sql += ",tb2.J201210 as tb2_J201210"
        Sql += ",tb2.J201211 as tb2_J201211"
        Sql += ",tb2.J201212 as tb2_J201212"
        Sql += ",tb2.J201213 as tb2_J201213"
        Sql += ",tb2.J201214 as tb2_J201214"
        Sql += ",tb2.J201215 as tb2_J201215"
        Sql += ",tb2.J201301 as tb2_J201301"
        Sql += ",tb2.J201302 as tb2_J201302"
        Sql += ",tb2.J201303 as tb2_J201303"
        Sql += ",tb2.J201304 as tb2_J201304"
        Sql += ",tb2.J201305 as tb2_J201305"
        Sql += ",tb2.J201306 as tb2_J201306"
        Sql += ",tb2.J201307 as tb2_J201307"
        Sql += ",tb2.J201308 as tb2_J201308"
        Sql += ",tb2.J201309 as tb2_J201309"
        Sql += ",tb2.J201310 as tb2_J201310"
        Sql += ",tb2.J201311 as tb2_J201311"
        Sql += ",tb2.J201312 as tb2_J201312"
        Sql += ",tb2.J201313 as tb2_J201313"
        Sql += ",tb2.J201314 as tb2_J201314"
        Sql += ",tb2.J201315 as tb2_J201315"
        Sql += ",tb2.J201401 as tb2_J201401"
        Sql += ",tb2.J201402 as tb2_J201402"
        Sql += ",tb2.J201403 as tb2_J201403"
        Sql += ",tb2.J201404 as tb2_J201404"
        Sql += ",tb2.J201405 as tb2_J201405"
        Sql += ",tb2.J201406 as tb2_J201406"
        Sql += ",tb2.J201407 as tb2_J201407"
        Sql += ",tb2.J201408 as tb2_J201408"
        Sql += ",tb2.J201409 as tb2_J201409"
        Sql += ",tb2.J201410 as tb2_J201410"
        Sql += ",tb2.J201411 as tb2_J201411"
        Sql += ",tb2.J201412 as tb2_J201412"
        Sql += ",tb2.J201413 as tb2_J201413"
        Sql += ",tb2.J201414 as tb2_J201414"
        Sql += ",tb2.J201415 as tb2_J201415"
        Sql += ",tb2.J201501 as tb2_J201501"
        Sql += ",tb2.J201502 as tb2_J201502"
        Sql += ",tb2.J201503 as tb2_J201503"
        Sql += ",tb2.J201504 as tb2_J201504"
        Sql += ",tb2.J201505 as tb2_J201505"
        Sql += ",tb2.J201506 as tb2_J201506"
        Sql += ",tb2.J201507 as tb2_J201507"
        Sql += ",tb2.J201508 as tb2_J201508"
        Sql += ",tb2.J201509 as tb2_J201509"
        Sql += ",tb2.J201510 as tb2_J201510"
        Sql += ",tb2.J201511 as tb2_J201511"
        Sql += ",tb2.J201512 as tb2_J201512"
        Sql += ",tb2.J201513 as tb2_J201513"
        Sql += ",tb2.J201514 as tb2_J201514"
        Sql += ",tb2.J201515 as tb2_J201515"
        Sql += ",tb2.J201601 as tb2_J201601"
        Sql += ",tb2.J201602 as tb2_J201602"
        Sql += ",tb2.J201603 as tb2_J201603"
        Sql += ",tb2.J201604 as tb2_J201604"
        Sql += ",tb2.J201605 as tb2_J201605"
        Sql += ",tb2.J201606 as tb2_J201606"
        Sql += ",tb2.J201607 as tb2_J201607"
        Sql += ",tb2.J201608 as tb2_J201608"
        Sql += ",tb2.J201609 as tb2_J201609"
        Sql += ",tb2.J201610 as tb2_J201610"
        Sql += ",tb2.J201611 as tb2_J201611"
        Sql += ",tb2.J201612 as tb2_J201612"
        Sql += ",tb2.J201613 as tb2_J201613"
        Sql += ",tb2.J201614 as tb2_J201614"
        Sql += ",tb2.J201615 as tb2_J201615"
        Sql += ",tb2.J201701 as tb2_J201701"
        Sql += ",tb2.J201702 as tb2_J201702"
        Sql += ",tb2.J201703 as tb2_J201703"
        Sql += ",tb2.J201704 as tb2_J201704"
        Sql += ",tb2.J201705 as tb2_J201705"
        Sql += ",tb2.J201706 as tb2_J201706"
        Sql += ",tb2.J201707 as tb2_J201707"
        Sql += ",tb2.J201708 as tb2_J201708"
        Sql += ",tb2.J201709 as tb2_J201709"
        Sql += ",tb2.J201710 as tb2_J201710"
        Sql += ",tb2.J201711 as tb2_J201711"
        Sql += ",tb2.J201712 as tb2_J201712"
        Sql += ",tb2.J201713 as tb2_J201713"
        Sql += ",tb2.J201714 as tb2_J201714"
        Sql += ",tb2.J201715 as tb2_J201715"
        Sql += ",tb2.J201801 as tb2_J201801"
        Sql += ",tb2.J201802 as tb2_J201802"
        Sql += ",tb2.J201803 as tb2_J201803"
        Sql += ",tb2.J201804 as tb2_J201804"
        Sql += ",tb2.J201805 as tb2_J201805"
        Sql += ",tb2.J201806 as tb2_J201806"
        Sql += ",tb2.J201807 as tb2_J201807"
        Sql += ",tb2.J201808 as tb2_J201808"
        Sql += ",tb2.J201809 as tb2_J201809"
        Sql += ",tb2.J201810 as tb2_J201810"
        Sql += ",tb2.J201811 as tb2_J201811"
        Sql += ",tb2.J201812 as tb2_J201812"
        Sql += ",tb2.J201813 as tb2_J201813"
        Sql += ",tb2.J201814 as tb2_J201814"
        Sql += ",tb2.J201815 as tb2_J201815"
        ' The J2161 run, the tb2 counterpart of J1161, again placed between the J2018 and J2010
        ' runs.
        Sql += ",tb2.J216101 as tb2_J216101"
        Sql += ",tb2.J216102 as tb2_J216102"
        Sql += ",tb2.J216103 as tb2_J216103"
        Sql += ",tb2.J216104 as tb2_J216104"
        Sql += ",tb2.J216105 as tb2_J216105"
        Sql += ",tb2.J216106 as tb2_J216106"
        Sql += ",tb2.J216107 as tb2_J216107"
        Sql += ",tb2.J216108 as tb2_J216108"
        Sql += ",tb2.J216109 as tb2_J216109"
        Sql += ",tb2.J216110 as tb2_J216110"
        Sql += ",tb2.J216111 as tb2_J216111"
        Sql += ",tb2.J216112 as tb2_J216112"
        Sql += ",tb2.J216113 as tb2_J216113"
        Sql += ",tb2.J216114 as tb2_J216114"
        Sql += ",tb2.J216115 as tb2_J216115"
        Sql += ",tb2.J201001 as tb2_J201001"
        Sql += ",tb2.J201002 as tb2_J201002"
        Sql += ",tb2.J201003 as tb2_J201003"
        Sql += ",tb2.J201004 as tb2_J201004"
        Sql += ",tb2.J201005 as tb2_J201005"
        Sql += ",tb2.J201006 as tb2_J201006"
        Sql += ",tb2.J201007 as tb2_J201007"
        Sql += ",tb2.J201008 as tb2_J201008"
        Sql += ",tb2.J201009 as tb2_J201009"
        Sql += ",tb2.J201010 as tb2_J201010"
        Sql += ",tb2.J201011 as tb2_J201011"
        Sql += ",tb2.J201012 as tb2_J201012"
        Sql += ",tb2.J201013 as tb2_J201013"
        Sql += ",tb2.J201014 as tb2_J201014"
        Sql += ",tb2.J201015 as tb2_J201015"
        Sql += ",tb2.J201901 as tb2_J201901"
        Sql += ",tb2.J201902 as tb2_J201902"
        Sql += ",tb2.J201903 as tb2_J201903"
        Sql += ",tb2.J201904 as tb2_J201904"
        Sql += ",tb2.J201905 as tb2_J201905"
        Sql += ",tb2.J201906 as tb2_J201906"
        Sql += ",tb2.J201907 as tb2_J201907"
        Sql += ",tb2.J201908 as tb2_J201908"
        Sql += ",tb2.J201909 as tb2_J201909"
        Sql += ",tb2.J201910 as tb2_J201910"
        Sql += ",tb2.J201911 as tb2_J201911"
        Sql += ",tb2.J201912 as tb2_J201912"
        Sql += ",tb2.J201913 as tb2_J201913"
        Sql += ",tb2.J201914 as tb2_J201914"
        Sql += ",tb2.J201915 as tb2_J201915"
        ' tb3 has nine runs of fifteen, 135 columns: J3011 to J3015, then J3017, J3018, J3010 and
        ' J3019. It has no J3016 run and no J3161 run.
        Sql += ",tb3.J301101 as tb3_J301101"
        Sql += ",tb3.J301102 as tb3_J301102"
        Sql += ",tb3.J301103 as tb3_J301103"
        Sql += ",tb3.J301104 as tb3_J301104"
        Sql += ",tb3.J301105 as tb3_J301105"
        Sql += ",tb3.J301106 as tb3_J301106"
        Sql += ",tb3.J301107 as tb3_J301107"
        Sql += ",tb3.J301108 as tb3_J301108"
        Sql += ",tb3.J301109 as tb3_J301109"
        Sql += ",tb3.J301110 as tb3_J301110"
        Sql += ",tb3.J301111 as tb3_J301111"
        Sql += ",tb3.J301112 as tb3_J301112"
        Sql += ",tb3.J301113 as tb3_J301113"
        Sql += ",tb3.J301114 as tb3_J301114"
        Sql += ",tb3.J301115 as tb3_J301115"
        Sql += ",tb3.J301201 as tb3_J301201"
        Sql += ",tb3.J301202 as tb3_J301202"
        Sql += ",tb3.J301203 as tb3_J301203"
        Sql += ",tb3.J301204 as tb3_J301204"
        Sql += ",tb3.J301205 as tb3_J301205"
        Sql += ",tb3.J301206 as tb3_J301206"
        Sql += ",tb3.J301207 as tb3_J301207"
        Sql += ",tb3.J301208 as tb3_J301208"
        Sql += ",tb3.J301209 as tb3_J301209"
        Sql += ",tb3.J301210 as tb3_J301210"
        Sql += ",tb3.J301211 as tb3_J301211"
        Sql += ",tb3.J301212 as tb3_J301212"
        Sql += ",tb3.J301213 as tb3_J301213"
        Sql += ",tb3.J301214 as tb3_J301214"
        Sql += ",tb3.J301215 as tb3_J301215"
        Sql += ",tb3.J301301 as tb3_J301301"
        Sql += ",tb3.J301302 as tb3_J301302"
        Sql += ",tb3.J301303 as tb3_J301303"
        Sql += ",tb3.J301304 as tb3_J301304"
        Sql += ",tb3.J301305 as tb3_J301305"
        Sql += ",tb3.J301306 as tb3_J301306"
        Sql += ",tb3.J301307 as tb3_J301307"
        Sql += ",tb3.J301308 as tb3_J301308"
        Sql += ",tb3.J301309 as tb3_J301309"
        Sql += ",tb3.J301310 as tb3_J301310"
        Sql += ",tb3.J301311 as tb3_J301311"
        Sql += ",tb3.J301312 as tb3_J301312"
        Sql += ",tb3.J301313 as tb3_J301313"
        Sql += ",tb3.J301314 as tb3_J301314"
        Sql += ",tb3.J301315 as tb3_J301315"
        Sql += ",tb3.J301401 as tb3_J301401"
        Sql += ",tb3.J301402 as tb3_J301402"
        Sql += ",tb3.J301403 as tb3_J301403"
        Sql += ",tb3.J301404 as tb3_J301404"
        Sql += ",tb3.J301405 as tb3_J301405"
        Sql += ",tb3.J301406 as tb3_J301406"
        Sql += ",tb3.J301407 as tb3_J301407"
        Sql += ",tb3.J301408 as tb3_J301408"
        Sql += ",tb3.J301409 as tb3_J301409"
        Sql += ",tb3.J301410 as tb3_J301410"
        Sql += ",tb3.J301411 as tb3_J301411"
        Sql += ",tb3.J301412 as tb3_J301412"
        Sql += ",tb3.J301413 as tb3_J301413"
        Sql += ",tb3.J301414 as tb3_J301414"
        Sql += ",tb3.J301415 as tb3_J301415"
        Sql += ",tb3.J301501 as tb3_J301501"
        Sql += ",tb3.J301502 as tb3_J301502"
        Sql += ",tb3.J301503 as tb3_J301503"
        Sql += ",tb3.J301504 as tb3_J301504"
        Sql += ",tb3.J301505 as tb3_J301505"
        Sql += ",tb3.J301506 as tb3_J301506"
        Sql += ",tb3.J301507 as tb3_J301507"
        Sql += ",tb3.J301508 as tb3_J301508"
        Sql += ",tb3.J301509 as tb3_J301509"
        Sql += ",tb3.J301510 as tb3_J301510"
        Sql += ",tb3.J301511 as tb3_J301511"
        Sql += ",tb3.J301512 as tb3_J301512"
        Sql += ",tb3.J301513 as tb3_J301513"
        Sql += ",tb3.J301514 as tb3_J301514"
        Sql += ",tb3.J301515 as tb3_J301515"
        ' After J3015 comes J3017. Because tb3 has no J3016 run, the result has no column named
        ' tb3_J3016xx.
        Sql += ",tb3.J301701 as tb3_J301701"
        Sql += ",tb3.J301702 as tb3_J301702"
        Sql += ",tb3.J301703 as tb3_J301703"
        Sql += ",tb3.J301704 as tb3_J301704"
        Sql += ",tb3.J301705 as tb3_J301705"
        Sql += ",tb3.J301706 as tb3_J301706"
        Sql += ",tb3.J301707 as tb3_J301707"
        Sql += ",tb3.J301708 as tb3_J301708"
        Sql += ",tb3.J301709 as tb3_J301709"
        Sql += ",tb3.J301710 as tb3_J301710"
        Sql += ",tb3.J301711 as tb3_J301711"
        Sql += ",tb3.J301712 as tb3_J301712"
        Sql += ",tb3.J301713 as tb3_J301713"
        Sql += ",tb3.J301714 as tb3_J301714"
        Sql += ",tb3.J301715 as tb3_J301715"
        Sql += ",tb3.J301801 as tb3_J301801"
        Sql += ",tb3.J301802 as tb3_J301802"
        Sql += ",tb3.J301803 as tb3_J301803"
        Sql += ",tb3.J301804 as tb3_J301804"
        Sql += ",tb3.J301805 as tb3_J301805"
        Sql += ",tb3.J301806 as tb3_J301806"
        Sql += ",tb3.J301807 as tb3_J301807"
        Sql += ",tb3.J301808 as tb3_J301808"
        Sql += ",tb3.J301809 as tb3_J301809"
        Sql += ",tb3.J301810 as tb3_J301810"
        Sql += ",tb3.J301811 as tb3_J301811"
        Sql += ",tb3.J301812 as tb3_J301812"
        Sql += ",tb3.J301813 as tb3_J301813"
        Sql += ",tb3.J301814 as tb3_J301814"
        Sql += ",tb3.J301815 as tb3_J301815"
        Sql += ",tb3.J301001 as tb3_J301001"
        Sql += ",tb3.J301002 as tb3_J301002"
        Sql += ",tb3.J301003 as tb3_J301003"
        Sql += ",tb3.J301004 as tb3_J301004"
        Sql += ",tb3.J301005 as tb3_J301005"
        Sql += ",tb3.J301006 as tb3_J301006"
        Sql += ",tb3.J301007 as tb3_J301007"
        Sql += ",tb3.J301008 as tb3_J301008"
        Sql += ",tb3.J301009 as tb3_J301009"
        Sql += ",tb3.J301010 as tb3_J301010"
        Sql += ",tb3.J301011 as tb3_J301011"
        Sql += ",tb3.J301012 as tb3_J301012"
        Sql += ",tb3.J301013 as tb3_J301013"
        Sql += ",tb3.J301014 as tb3_J301014"
        Sql += ",tb3.J301015 as tb3_J301015"
        Sql += ",tb3.J301901 as tb3_J301901"
        Sql += ",tb3.J301902 as tb3_J301902"
        Sql += ",tb3.J301903 as tb3_J301903"
        Sql += ",tb3.J301904 as tb3_J301904"
        Sql += ",tb3.J301905 as tb3_J301905"
        Sql += ",tb3.J301906 as tb3_J301906"
        Sql += ",tb3.J301907 as tb3_J301907"
        Sql += ",tb3.J301908 as tb3_J301908"
        Sql += ",tb3.J301909 as tb3_J301909"
        Sql += ",tb3.J301910 as tb3_J301910"
        Sql += ",tb3.J301911 as tb3_J301911"
        Sql += ",tb3.J301912 as tb3_J301912"
        Sql += ",tb3.J301913 as tb3_J301913"
        Sql += ",tb3.J301914 as tb3_J301914"
        Sql += ",tb3.J301915 as tb3_J301915"
        ' tb4 follows tb3's nine-run layout with the J4 prefix, 135 columns, again with no J4016
        ' or J4161 run.
        Sql += ",tb4.J401101 as tb4_J401101"
        Sql += ",tb4.J401102 as tb4_J401102"
        Sql += ",tb4.J401103 as tb4_J401103"
        Sql += ",tb4.J401104 as tb4_J401104"
        Sql += ",tb4.J401105 as tb4_J401105"
        Sql += ",tb4.J401106 as tb4_J401106"
        Sql += ",tb4.J401107 as tb4_J401107"
        Sql += ",tb4.J401108 as tb4_J401108"
        Sql += ",tb4.J401109 as tb4_J401109"
        Sql += ",tb4.J401110 as tb4_J401110"
        Sql += ",tb4.J401111 as tb4_J401111"
        Sql += ",tb4.J401112 as tb4_J401112"
        Sql += ",tb4.J401113 as tb4_J401113"
        Sql += ",tb4.J401114 as tb4_J401114"
        Sql += ",tb4.J401115 as tb4_J401115"
        Sql += ",tb4.J401201 as tb4_J401201"
        Sql += ",tb4.J401202 as tb4_J401202"
        Sql += ",tb4.J401203 as tb4_J401203"
        Sql += ",tb4.J401204 as tb4_J401204"
        Sql += ",tb4.J401205 as tb4_J401205"
        Sql += ",tb4.J401206 as tb4_J401206"
        Sql += ",tb4.J401207 as tb4_J401207"
        Sql += ",tb4.J401208 as tb4_J401208"
        Sql += ",tb4.J401209 as tb4_J401209"
        Sql += ",tb4.J401210 as tb4_J401210"
        Sql += ",tb4.J401211 as tb4_J401211"
        Sql += ",tb4.J401212 as tb4_J401212"
        Sql += ",tb4.J401213 as tb4_J401213"
        Sql += ",tb4.J401214 as tb4_J401214"
        Sql += ",tb4.J401215 as tb4_J401215"
        Sql += ",tb4.J401301 as tb4_J401301"
        Sql += ",tb4.J401302 as tb4_J401302"
        Sql += ",tb4.J401303 as tb4_J401303"
        Sql += ",tb4.J401304 as tb4_J401304"
        Sql += ",tb4.J401305 as tb4_J401305"
        Sql += ",tb4.J401306 as tb4_J401306"
        Sql += ",tb4.J401307 as tb4_J401307"
        Sql += ",tb4.J401308 as tb4_J401308"
        Sql += ",tb4.J401309 as tb4_J401309"
        Sql += ",tb4.J401310 as tb4_J401310"
        Sql += ",tb4.J401311 as tb4_J401311"
        Sql += ",tb4.J401312 as tb4_J401312"
        Sql += ",tb4.J401313 as tb4_J401313"
        Sql += ",tb4.J401314 as tb4_J401314"
        Sql += ",tb4.J401315 as tb4_J401315"
        Sql += ",tb4.J401401 as tb4_J401401"
        Sql += ",tb4.J401402 as tb4_J401402"
        Sql += ",tb4.J401403 as tb4_J401403"
        Sql += ",tb4.J401404 as tb4_J401404"
        Sql += ",tb4.J401405 as tb4_J401405"
        Sql += ",tb4.J401406 as tb4_J401406"
        Sql += ",tb4.J401407 as tb4_J401407"
        Sql += ",tb4.J401408 as tb4_J401408"
        Sql += ",tb4.J401409 as tb4_J401409"
        Sql += ",tb4.J401410 as tb4_J401410"
        Sql += ",tb4.J401411 as tb4_J401411"
        Sql += ",tb4.J401412 as tb4_J401412"
        Sql += ",tb4.J401413 as tb4_J401413"
        Sql += ",tb4.J401414 as tb4_J401414"
        Sql += ",tb4.J401415 as tb4_J401415"
        Sql += ",tb4.J401501 as tb4_J401501"
        Sql += ",tb4.J401502 as tb4_J401502"
        Sql += ",tb4.J401503 as tb4_J401503"
        Sql += ",tb4.J401504 as tb4_J401504"
        Sql += ",tb4.J401505 as tb4_J401505"
        Sql += ",tb4.J401506 as tb4_J401506"
        Sql += ",tb4.J401507 as tb4_J401507"
        Sql += ",tb4.J401508 as tb4_J401508"
        Sql += ",tb4.J401509 as tb4_J401509"
        Sql += ",tb4.J401510 as tb4_J401510"
        Sql += ",tb4.J401511 as tb4_J401511"
        Sql += ",tb4.J401512 as tb4_J401512"
        Sql += ",tb4.J401513 as tb4_J401513"
        Sql += ",tb4.J401514 as tb4_J401514"
        Sql += ",tb4.J401515 as tb4_J401515"
        ' After J4015 comes J4017, mirroring the gap in tb3.
        Sql += ",tb4.J401701 as tb4_J401701"
        Sql += ",tb4.J401702 as tb4_J401702"
        Sql += ",tb4.J401703 as tb4_J401703"
        Sql += ",tb4.J401704 as tb4_J401704"
        Sql += ",tb4.J401705 as tb4_J401705"
        Sql += ",tb4.J401706 as tb4_J401706"
        Sql += ",tb4.J401707 as tb4_J401707"
        Sql += ",tb4.J401708 as tb4_J401708"
        Sql += ",tb4.J401709 as tb4_J401709"
        Sql += ",tb4.J401710 as tb4_J401710"
        Sql += ",tb4.J401711 as tb4_J401711"
        Sql += ",tb4.J401712 as tb4_J401712"
        Sql += ",tb4.J401713 as tb4_J401713"
        Sql += ",tb4.J401714 as tb4_J401714"
        Sql += ",tb4.J401715 as tb4_J401715"
        Sql += ",tb4.J401801 as tb4_J401801"
        Sql += ",tb4.J401802 as tb4_J401802"
        Sql += ",tb4.J401803 as tb4_J401803"
        Sql += ",tb4.J401804 as tb4_J401804"
        Sql += ",tb4.J401805 as tb4_J401805"
        Sql += ",tb4.J401806 as tb4_J401806"
        Sql += ",tb4.J401807 as tb4_J401807"
        Sql += ",tb4.J401808 as tb4_J401808"
        Sql += ",tb4.J401809 as tb4_J401809"
        Sql += ",tb4.J401810 as tb4_J401810"
        Sql += ",tb4.J401811 as tb4_J401811"
        Sql += ",tb4.J401812 as tb4_J401812"
        Sql += ",tb4.J401813 as tb4_J401813"
        Sql += ",tb4.J401814 as tb4_J401814"
        Sql += ",tb4.J401815 as tb4_J401815"
        Sql += ",tb4.J401001 as tb4_J401001"
        Sql += ",tb4.J401002 as tb4_J401002"
        Sql += ",tb4.J401003 as tb4_J401003"
        Sql += ",tb4.J401004 as tb4_J401004"
        Sql += ",tb4.J401005 as tb4_J401005"
        Sql += ",tb4.J401006 as tb4_J401006"
        Sql += ",tb4.J401007 as tb4_J401007"
        Sql += ",tb4.J401008 as tb4_J401008"
        Sql += ",tb4.J401009 as tb4_J401009"
        Sql += ",tb4.J401010 as tb4_J401010"
        Sql += ",tb4.J401011 as tb4_J401011"
        Sql += ",tb4.J401012 as tb4_J401012"
        Sql += ",tb4.J401013 as tb4_J401013"
        Sql += ",tb4.J401014 as tb4_J401014"
        Sql += ",tb4.J401015 as tb4_J401015"
        Sql += ",tb4.J401901 as tb4_J401901"
        Sql += ",tb4.J401902 as tb4_J401902"
        Sql += ",tb4.J401903 as tb4_J401903"
        Sql += ",tb4.J401904 as tb4_J401904"
        Sql += ",tb4.J401905 as tb4_J401905"
        Sql += ",tb4.J401906 as tb4_J401906"
        Sql += ",tb4.J401907 as tb4_J401907"
        Sql += ",tb4.J401908 as tb4_J401908"
        Sql += ",tb4.J401909 as tb4_J401909"
        Sql += ",tb4.J401910 as tb4_J401910"
        Sql += ",tb4.J401911 as tb4_J401911"
        Sql += ",tb4.J401912 as tb4_J401912"
        Sql += ",tb4.J401913 as tb4_J401913"
        Sql += ",tb4.J401914 as tb4_J401914"
        ' The last JISYFINP column. The subqueries and constant columns below continue the same
        ' select list.
        Sql += ",tb4.J401915 as tb4_J401915"
        ' A scalar subquery. It is null when the master has no row for TCD and HCD, and it raises
        ' a database error when the master has more than one.
        Sql += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Each of these subqueries reads JISY08KF712 for the row's fiscal year, prefecture and
        ' insurer under KBN gskbn1. With no such row the column is null, and with more than one
        ' row the query fails.
        Sql += ",(select J1501 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J1501" 'A11
        Sql += ",(select J1501 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J1501" 'A11
        ' These subquery columns keep JISY08KF712's own column names as aliases, without a table
        ' prefix, so they cannot clash with the tb1_ to tb4_ aliases. Each repeats the full where
        ' clause, so every column is its own lookup of the same keyed row.
        Sql += ",(select J1502 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J1502" 'A12
        Sql += ",(select J1503 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J1503" 'A13
        ' J1311 comes from the same JISY08KF712 row as the J15xx columns around it, under the same
        ' KBN.
        Sql += ",(select J1311 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J1311" 'A21
        Sql += ",(select J1504 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J1504" 'A24
        Sql += ",(select J1505 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J1505" 'A25
        Sql += ",(select J1506 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J1506" 'A26
        Sql += ",(select J1508 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J1508" 'A28
        Sql += ",(select J1509 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J1509" 'A29
        ' The B columns mirror the A columns with the J2 prefix: 01 to 06, J2311, then 08 and 09.
        Sql += ",(select J2501 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J2501" 'B11
        Sql += ",(select J2502 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J2502" 'B12
        Sql += ",(select J2503 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J2503" 'B13
        Sql += ",(select J2311 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J2311" 'B21
        Sql += ",(select J2504 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J2504" 'B24
        Sql += ",(select J2505 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J2505" 'B25
        Sql += ",(select J2506 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J2506" 'B26
        Sql += ",(select J2508 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J2508" 'B28
        Sql += ",(select J2509 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J2509" 'B29
        ' The C and D columns take only 01 to 05, 08 and 09. They have no 06 column and no J3311
        ' or J4311 column.
        Sql += ",(select J3501 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J3501" 'C11
        Sql += ",(select J3502 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J3502" 'C12
        Sql += ",(select J3503 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J3503" 'C13
        Sql += ",(select J3504 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J3504" 'C14
        Sql += ",(select J3505 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J3505" 'C15
        Sql += ",(select J3508 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J3508" 'C18
        Sql += ",(select J3509 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J3509" 'C19
        ' The D columns repeat the C pattern with the J4 prefix.
        Sql += ",(select J4501 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J4501" 'D11
        Sql += ",(select J4502 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J4502" 'D12
        Sql += ",(select J4503 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J4503" 'D13
        Sql += ",(select J4504 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J4504" 'D14
        Sql += ",(select J4505 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J4505" 'D15
        Sql += ",(select J4508 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J4508" 'D18
        Sql += ",(select J4509 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J4509" 'D19
        ' J0151 is read from the same row under the same KBN. It is null exactly when no
        ' JISY08KF712 row matches.
        Sql += ",(select J0151 from JISY08KF712 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "'" & ") as J0151" 'A010
        ' Era-year labels for the fiscal year itself, for one to five years after it (Wareki1 to
        ' Wareki5) and for one to five years before it (Wareki01 to Wareki05), with spaces
        ' removed. Example: with gﾈﾝﾄﾞ 2019-04-01, Wareki2 comes from 2021-04-01 and Wareki03 from
        ' 2016-04-01.
        Sql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' DateAdd with "yyyy" moves only the year and keeps the month and day. A 29 February date
        ' lands on 28 February in a non-leap year. Each label enters the SQL as a quoted constant,
        ' so every row carries the same text.
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        ' Wareki5 is the furthest forward. A gﾈﾝﾄﾞ of 2019-04-01 takes it from 2024-04-01.
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' A negative count steps back. Wareki01 is one year before gﾈﾝﾄﾞ, so 2019-04-01 gives
        ' 2018-04-01.
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        ' Wareki05 is the furthest back. A gﾈﾝﾄﾞ of 2019-04-01 takes it from 2014-04-01.
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        '----出力印字の元号切り分け
        Sql += ", hm1.TNM as hm1_TNM"
        ' hm1 is the same insurer master row that the HNAME subquery reads, reached here by a left
        ' join. With no master row these columns are null and the insurer is still printed.
        Sql += ", hm1.HNM as hm1_HNM"
        ' Prefecture name, from the prefecture master joined on TCD alone.
        Sql += ", tm1.TNM as tm1_TNM"
        ' Prints oldhcd when it is above zero, otherwise hcd, as three digits. Example: oldhcd 0
        ' and hcd 7 give "007", and oldhcd 12 gives "012". With no master row both are null, and
        ' the result is null.
        Sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' 印刷F and ﾁｪｯｸ日付 come from the grouped status rows of DIV 'J'. They are null when the
        ' insurer has no such row.
        Sql += ", jm1.印刷F as jm1_印刷F"
        ' The check date is returned as stored, without the formatting applied to the check time
        ' on the next line.
        Sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' to_char with HH24:MI:SS writes the check time in 24-hour form, for example 13:05:09. A
        ' null time gives null.
        Sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 give the era in force on the fiscal-year date, on gﾈﾝｹﾞﾂ and on stuki,
        ' so each printed date can carry its own era.
        Sql += ", gm1.GENGO as gm1_GENGO"
        ' Each GENGO join is a left join. When no era range covers the date, the GENGO and SDATE
        ' pair for that date is null.
        Sql += ", gm1.SDATE as gm1_SDATE"
        Sql += ", gm2.GENGO as gm2_GENGO"
        ' gm2 carries the era covering gﾈﾝｹﾞﾂ.
        Sql += ", gm2.SDATE as gm2_SDATE"
        ' gm3 carries the era covering stuki, the date counted back from gﾈﾝｹﾞﾂ.
        Sql += ", gm3.GENGO as gm3_GENGO"
        Sql += ", gm3.SDATE as gm3_SDATE"
        '----新報告日付項目への切り替え
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date is turned into text with the server's current culture, so the stuki column
        ' holds that culture's date form, not yyyyMMdd.
        Sql += ",'" & stuki & "' as stuki"

        ' Only gskbn1 "7111" sets the form title and the target-year caption. Any other value
        ' still yields both columns, as empty strings, so the report's fields stay bound.
        Select Case gskbn1
            ' Select Case compares the text exactly. "7111" with a space or any other text falls
            ' to Case Else.
            Case "7111"
                ' Both captions are fixed Japanese texts, returned as constant columns on every
                ' row.
                Sql += ",'様式第７－１（その１－１）附表' as 様式名"
                Sql += ",'（国保組合従来分（平成27年度以前分再掲）/一般分）' as 対象年度"
            Case Else
                ' The empty strings keep the 様式名 and 対象年度 columns present, so the report's fields
                ' still bind.
                Sql += ",'' as 様式名"
                Sql += ",'' as 対象年度"
        End Select

        ' The inner joins print an insurer only when JISYFINP1 to JISYFINP4 all hold a row for the
        ' same NENDO, TCD and HCD. The master, status and era tables below are left joins, so a
        ' missing row there leaves nulls and does not drop the insurer.
        Sql += " from JISYFINP1 as tb1"
        ' Each JISYFINP2 row with the same three keys is joined. Two such rows would repeat the
        ' tb1 row once per match.
        Sql += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' tb3 is matched on the same three keys as tb2.
        Sql += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        ' tb4 is matched on the same three keys. An insurer missing from it drops out of the
        ' report entirely.
        Sql += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        '----出力印字の元号切り分け
        Sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' Joined on TCD alone, so this expects one master row per prefecture. Two rows for a TCD
        ' would print every insurer twice.
        Sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical status rows into one. DIV='J' sits
        ' in the join condition rather than the where clause, so insurers with no matching status
        ' row are still printed, with null status columns. An insurer with several distinct status
        ' rows under DIV 'J' appears once per such row.
        Sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        '----作成年度と作成月が平成なのか令和なのかを判別する
        Sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' The date bounds compare as yyyyMMdd text and include both ends. For gﾈﾝｹﾞﾂ 2019-05-01
        ' the literal is '20190501', matched by a range whose SDATE is at most and whose EDATE is
        ' at least that text. Two overlapping GENGO ranges would double every row.
        Sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' stuki lies three months before gﾈﾝｹﾞﾂ for insurer numbers 0, 999 and 1 to 299, and two
        ' months before otherwise, because And binds tighter than Or. Example: gﾈﾝｹﾞﾂ 2020-03-01
        ' with insurer 12 gives 2019-12-01 and the literal '20191201', while insurer 300 gives
        ' 2020-01-01.
        Sql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' Only one fiscal year and one prefecture are read, for every insurer in them. NENDO is
        ' compared with the Date's default string form, which follows the server's current
        ' culture, so the database must read that form as a date. The prefecture number goes in
        ' unquoted as an integer.
        Sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Rows come out in insurer-number order, one per insurer, or more where the status or era
        ' joins match several rows.
        Sql += " order by tb1.hcd"
        ' The closing semicolon is part of the text passed to ExecuteSql3.
        Sql += ";"

        ' Returns the text only. Nothing is executed here, and Page_Load runs it after connecting.
        Return Sql
    End Function

    '/* **************************************************************** */
    '/*  処理名：showalertwindow                                         */
    '/*                                                                  */
    '/*  機能：　アラートウィンドウ表示                                  */
    '/*                                                                  */
    '/*                                                                  */
    '/* **************************************************************** */
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Writes an alert script straight into the response, ahead of the page markup. pMsg1 and
        ' pMsg2 go inside one single-quoted JavaScript string, separated by a \n line break.
        Dim vbs1 As String

        ' The script block is built as plain text and sent with Response.Write, not registered
        ' with the page's script manager.
        vbs1 = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and control characters in each
        ' message, so neither message can close the single-quoted string. The "\n" is two literal
        ' characters in Visual Basic, which JavaScript reads as a line break. The alert therefore
        ' shows "Page_Load" on one line and the exception message on the next.
        vbs1 = vbs1 & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        vbs1 = vbs1 & "</" & "script>"

        ' On the error path Response.End is never reached, so after this script the page goes on
        ' to render its own markup.
        Response.Write(vbs1)
    End Sub

End Class
