' Builds a PDF of a fixed-layout form report and sends it as the whole HTTP response for the
' current request. Page_Load copies the session's parameter block into page fields. Sql_Select_Set
' then reads those fields and builds one large SELECT: four per-year tables joined on
' NENDO/TCD/HCD, master-table lookups, a status table and era-date rows. The result runs over
' ODBC, and its first table is bound to a local RDLC report as "DataSet1", rendered to PDF and
' written to the response. JMsgBox turns an error message into a browser alert.
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.IO.Path


''' <summary>
''' The page has no postback handling, so every request, including a refresh, queries the database
''' and renders the report again.
''' </summary>
Public Class J070211F印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Filled from the session block on each load.
    ''' </summary>
    Dim guserid As String
    '----------------------------------------------
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                '//  都道府県
    ''' <summary>
    ''' Not part of the WHERE clause, so the report covers every HCD of the prefecture. This value
    ''' only picks how far dTempDate steps back and is padded to three digits in the check key.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                 '//  保険者データ参照用
    ''' <summary>
    ''' Supplies the year-month part of the check key, the gm2 era lookup and the base month that
    ''' dTempDate steps back from.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                      '//  現在処理年月
    ''' <summary>
    ''' Drives the NENDO filter, the gm1 era lookup and the eleven Wareki labels, which run from
    ''' five years before to five years after this date.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date                       '//  現在処理年度
    ''' <summary>
    ''' Padded to two digits as the last part of the check key.
    ''' </summary>
    Dim gdiv As Integer                         '//  データ区分
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Built in Page_Load by joining fixed-width pieces.
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' Bound 8 gives nine slots, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String                'ﾁｪｯｸ処理対象年月 年+陽暦年月+都道府県+保険者+DIV

    ''' <summary>
    ''' Supplies GetWareki, which turns each offset year into the text placed in the Wareki columns.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as a fresh instance but is replaced by the session's value in Page_Load before any
    ''' field is read from it.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs once per request and does the whole job: it reads the session parameters, builds and
    ''' runs the query, renders the PDF and ends the response. Any failure after the connection step
    ''' is shown as an alert instead of a PDF.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Response.Redirect with only a URL ends the response by raising ThreadAbortException.
        ' This check sits outside the Try, so nothing below runs for a request without session
        ' data.
        If (Session("Param") Is Nothing) Then
            'sessionがタイムアウトした場合はログイン画面に遷移する
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' CType requires the session entry to be a Param_Struct. Any other stored type raises
            ' InvalidCastException here, before the Try and its error alert.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Each session value is copied into a page field so that Sql_Select_Set can read it. These
        ' copies must finish before the query is built at the Sql_Select_Set call.
        guserid = pm.guserid            ' ユーザーＩＤ

        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ   '//  都道府県
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ     '//  保険者データ参照用
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                  '//  現在処理年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                      '//  現在処理年度
        gdiv = pm.gdiv                          '//  データ区分
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' Key layout: year of gﾈﾝﾄﾞ (4 chars), yyyyMM of gﾈﾝｹﾞﾂ (6), prefecture (2), insurer
        ' number (3) and gdiv (2). For example, 2024, 2025-03, 13, 5 and 1 give
        ' "20242025031300501", 17 characters. The "d2" and "d3" formats set minimum widths only,
        ' so a prefecture of 100 or an insurer of 1000 makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim svfile, tempfile As String

        ' Maps the application's virtual root to its physical folder. The report file name is
        ' appended directly to this string, so the .rdlc is looked up at the application root.
        svfile = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        ' The connection is opened inside the Try and closed in Finally, so Disconnect runs on
        ' success, on error and when Response.End aborts the thread.
        Dim dbcn As New OdbcDbIf        '//  チェック時使用

        ' Replaced below by the DataSet that ExecuteSql3 returns; the name given here does not
        ' reach the report.
        Dim dbds_seikyu As New DataSet("DataSet1")
        ' Its Name must match the dataset name declared inside the .rdlc, or rendering fails
        ' because the report's dataset has no data.
        Dim rpData As New ReportDataSource

        ' Built before the Try, so an exception while composing the SQL is not turned into an
        ' alert and the connection has not yet been opened.
        Dim sql_str As String = Sql_Select_Set()

        Try

            ' Opens the ODBC connection that ExecuteSql3 uses.
            dbcn.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only Tables(0) is used below. The query is one SELECT ending in a semicolon, so a
            ' single table is expected.
            dbds_seikyu = dbcn.ExecuteSql3(sql_str, -1)

            ' Reset returns the viewer to its default state, so the report path and the single
            ' data source set next do not mix with anything left from earlier setup.
            ReportViewer1.Reset()

            '処理タイプ
            ReportViewer1.LocalReport.ReportPath = svfile & "J070211F印.rdlc"

            ' "DataSet1" is the link between this code and the report definition. Renaming either
            ' side alone breaks the binding.
            rpData.Name = "DataSet1"
            ' Binds the DataTable directly. Report fields read its columns by the aliases built in
            ' Sql_Select_Set, such as tb1_J101101, HNAME and 様式名.
            rpData.Value = dbds_seikyu.Tables(0)

            ' Only one data source is added, so every field on the report must come from this one
            ' result set.
            ReportViewer1.LocalReport.DataSources.Add(rpData)

            ' The PDF format name selects the renderer. The six Nothing arguments leave device
            ' info at its defaults and discard the out values for MIME type, encoding, file
            ' extension, stream names and warnings.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' Sets the content type before the bytes are written, so the browser handles the body
            ' as a PDF document.
            Response.ContentType = "Application/pdf"
            ' The rendered bytes become the response body. Any earlier buffered output, such as an
            ' alert script, would come before them in the same response.
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException. That exception goes
            ' to the first Catch below and then Finally, so the statements after this call are
            ' skipped on the normal path.
            Response.End()

            dbds_seikyu.Dispose()
            rpData = Nothing

        Catch ex As Threading.ThreadAbortException
            '印刷オブジェクトはそのままにしておく
        Catch ex As Exception
            ' This Catch must stay after the ThreadAbortException one; otherwise the normal End
            ' would be reported as an error. The runtime re-raises ThreadAbortException when its
            ' Catch finishes, so the empty handler still ends the request.
            Call JMsgBox("Page_Load", ex.Message)

        Finally
            ' Runs on every path out of the Try, including the thread abort from Response.End, so
            ' the ODBC connection is released after the PDF is sent or after the alert is written.
            dbcn.Disconnect()
        End Try
    End Sub


    ''' <summary>
    ''' Returns the full SELECT text as one string. It reads page fields set in Page_Load: gskbn1
    ''' picks the lookup row and the headings, gﾈﾝﾄﾞ sets the year filter and era labels, gﾈﾝｹﾞﾂ and
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ give dTempDate, and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ gives the prefecture filter. The function's
    ''' name is its return variable, so each line appends to the result.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        ' Doubling each single quote lets the code sit inside the quoted KBN literals of the
        ' lookups below. For example, 72'1 becomes 72''1, which SQL reads back as 72'1. The Select
        ' Case further down uses the raw gskbn1, not this escaped copy.
        Dim vKbn As String = Replace(gskbn1, "'", "''")

        Sql_Select_Set = ""

        Sql_Select_Set = "select "
        ' The trailing letter on each line is the spreadsheet-style position of that column in the
        ' result. The run goes from A for TCD through VA for the last tb4 column, 573 columns in
        ' all: 3 keys, 150 from tb1, 150 from tb2 and 135 each from tb3 and tb4.
        Sql_Select_Set &= " tb1.TCD as tb1_TCD" 'A
        Sql_Select_Set &= ",tb1.HCD as tb1_HCD" 'B
        Sql_Select_Set &= ",tb1.NENDO as tb1_NENDO" 'C
        ' tb1 columns come in blocks of 15 (suffix 01 to 15). The blocks appear in the order 1
        ' through 8, then 0, then 9. Every alias gets a table prefix, so report fields name the
        ' source table.
        Sql_Select_Set &= ",tb1.J101101 as tb1_J101101" 'D
        Sql_Select_Set &= ",tb1.J101102 as tb1_J101102" 'E
        Sql_Select_Set &= ",tb1.J101103 as tb1_J101103" 'F
        Sql_Select_Set &= ",tb1.J101104 as tb1_J101104" 'G
        Sql_Select_Set &= ",tb1.J101105 as tb1_J101105" 'H
        Sql_Select_Set &= ",tb1.J101106 as tb1_J101106" 'I
        Sql_Select_Set &= ",tb1.J101107 as tb1_J101107" 'J
        Sql_Select_Set &= ",tb1.J101108 as tb1_J101108" 'K
        Sql_Select_Set &= ",tb1.J101109 as tb1_J101109" 'L
        Sql_Select_Set &= ",tb1.J101110 as tb1_J101110" 'M
        Sql_Select_Set &= ",tb1.J101111 as tb1_J101111" 'N
        Sql_Select_Set &= ",tb1.J101112 as tb1_J101112" 'O
        Sql_Select_Set &= ",tb1.J101113 as tb1_J101113" 'P
        Sql_Select_Set &= ",tb1.J101114 as tb1_J101114" 'Q
        Sql_Select_Set &= ",tb1.J101115 as tb1_J101115" 'R
        Sql_Select_Set &= ",tb1.J101201 as tb1_J101201" 'S
        Sql_Select_Set &= ",tb1.J101202 as tb1_J101202" 'T
        Sql_Select_Set &= ",tb1.J101203 as tb1_J101203" 'U
        Sql_Select_Set &= ",tb1.J101204 as tb1_J101204" 'V
        Sql_Select_Set &= ",tb1.J101205 as tb1_J101205" 'W
        Sql_Select_Set &= ",tb1.J101206 as tb1_J101206" 'X
        Sql_Select_Set &= ",tb1.J101207 as tb1_J101207" 'Y
        Sql_Select_Set &= ",tb1.J101208 as tb1_J101208" 'Z
        Sql_Select_Set &= ",tb1.J101209 as tb1_J101209" 'AA
        Sql_Select_Set &= ",tb1.J101210 as tb1_J101210" 'AB
        Sql_Select_Set &= ",tb1.J101211 as tb1_J101211" 'AC
        Sql_Select_Set &= ",tb1.J101212 as tb1_J101212" 'AD
        Sql_Select_Set &= ",tb1.J101213 as tb1_J101213" 'AE
        Sql_Select_Set &= ",tb1.J101214 as tb1_J101214" 'AF
        Sql_Select_Set &= ",tb1.J101215 as tb1_J101215" 'AG
        Sql_Select_Set &= ",tb1.J101301 as tb1_J101301" 'AH
        Sql_Select_Set &= ",tb1.J101302 as tb1_J101302" 'AI
        Sql_Select_Set &= ",tb1.J101303 as tb1_J101303" 'AJ
        Sql_Select_Set &= ",tb1.J101304 as tb1_J101304" 'AK
        Sql_Select_Set &= ",tb1.J101305 as tb1_J101305" 'AL
        Sql_Select_Set &= ",tb1.J101306 as tb1_J101306" 'AM
        Sql_Select_Set &= ",tb1.J101307 as tb1_J101307" 'AN
        Sql_Select_Set &= ",tb1.J101308 as tb1_J101308" 'AO
        Sql_Select_Set &= ",tb1.J101309 as tb1_J101309" 'AP
        Sql_Select_Set &= ",tb1.J101310 as tb1_J101310" 'AQ
        Sql_Select_Set &= ",tb1.J101311 as tb1_J101311" 'AR
        Sql_Select_Set &= ",tb1.J101312 as tb1_J101312" 'AS
        Sql_Select_Set &= ",tb1.J101313 as tb1_J101313" 'AT
        Sql_Select_Set &= ",tb1.J101314 as tb1_J101314" 'AU
        Sql_Select_Set &= ",tb1.J101315 as tb1_J101315" 'AV
        Sql_Select_Set &= ",tb1.J101401 as tb1_J101401" 'AW
        Sql_Select_Set &= ",tb1.J101402 as tb1_J101402" 'AX
        Sql_Select_Set &= ",tb1.J101403 as tb1_J101403" 'AY
        Sql_Select_Set &= ",tb1.J101404 as tb1_J101404" 'AZ
        Sql_Select_Set &= ",tb1.J101405 as tb1_J101405" 'BA
        Sql_Select_Set &= ",tb1.J101406 as tb1_J101406" 'BB
        Sql_Select_Set &= ",tb1.J101407 as tb1_J101407" 'BC
        Sql_Select_Set &= ",tb1.J101408 as tb1_J101408" 'BD
        Sql_Select_Set &= ",tb1.J101409 as tb1_J101409" 'BE
        Sql_Select_Set &= ",tb1.J101410 as tb1_J101410" 'BF
        Sql_Select_Set &= ",tb1.J101411 as tb1_J101411" 'BG
        Sql_Select_Set &= ",tb1.J101412 as tb1_J101412" 'BH
        Sql_Select_Set &= ",tb1.J101413 as tb1_J101413" 'BI
        Sql_Select_Set &= ",tb1.J101414 as tb1_J101414" 'BJ
        Sql_Select_Set &= ",tb1.J101415 as tb1_J101415" 'BK
        Sql_Select_Set &= ",tb1.J101501 as tb1_J101501" 'BL
        Sql_Select_Set &= ",tb1.J101502 as tb1_J101502" 'BM
        Sql_Select_Set &= ",tb1.J101503 as tb1_J101503" 'BN
        Sql_Select_Set &= ",tb1.J101504 as tb1_J101504" 'BO
        Sql_Select_Set &= ",tb1.J101505 as tb1_J101505" 'BP
        Sql_Select_Set &= ",tb1.J101506 as tb1_J101506" 'BQ
        Sql_Select_Set &= ",tb1.J101507 as tb1_J101507" 'BR
        Sql_Select_Set &= ",tb1.J101508 as tb1_J101508" 'BS
        Sql_Select_Set &= ",tb1.J101509 as tb1_J101509" 'BT
        Sql_Select_Set &= ",tb1.J101510 as tb1_J101510" 'BU
        Sql_Select_Set &= ",tb1.J101511 as tb1_J101511" 'BV
        Sql_Select_Set &= ",tb1.J101512 as tb1_J101512" 'BW
        Sql_Select_Set &= ",tb1.J101513 as tb1_J101513" 'BX
        Sql_Select_Set &= ",tb1.J101514 as tb1_J101514" 'BY
        Sql_Select_Set &= ",tb1.J101515 as tb1_J101515" 'BZ
        Sql_Select_Set &= ",tb1.J101601 as tb1_J101601" 'CA
        Sql_Select_Set &= ",tb1.J101602 as tb1_J101602" 'CB
        Sql_Select_Set &= ",tb1.J101603 as tb1_J101603" 'CC
        Sql_Select_Set &= ",tb1.J101604 as tb1_J101604" 'CD
        Sql_Select_Set &= ",tb1.J101605 as tb1_J101605" 'CE
        Sql_Select_Set &= ",tb1.J101606 as tb1_J101606" 'CF
        Sql_Select_Set &= ",tb1.J101607 as tb1_J101607" 'CG
        Sql_Select_Set &= ",tb1.J101608 as tb1_J101608" 'CH
        Sql_Select_Set &= ",tb1.J101609 as tb1_J101609" 'CI
        Sql_Select_Set &= ",tb1.J101610 as tb1_J101610" 'CJ
        Sql_Select_Set &= ",tb1.J101611 as tb1_J101611" 'CK
        Sql_Select_Set &= ",tb1.J101612 as tb1_J101612" 'CL
        Sql_Select_Set &= ",tb1.J101613 as tb1_J101613" 'CM
        Sql_Select_Set &= ",tb1.J101614 as tb1_J101614" 'CN
        Sql_Select_Set &= ",tb1.J101615 as tb1_J101615" 'CO
        Sql_Select_Set &= ",tb1.J101701 as tb1_J101701" 'CP
        Sql_Select_Set &= ",tb1.J101702 as tb1_J101702" 'CQ
        Sql_Select_Set &= ",tb1.J101703 as tb1_J101703" 'CR
        Sql_Select_Set &= ",tb1.J101704 as tb1_J101704" 'CS
        Sql_Select_Set &= ",tb1.J101705 as tb1_J101705" 'CT
        Sql_Select_Set &= ",tb1.J101706 as tb1_J101706" 'CU
        Sql_Select_Set &= ",tb1.J101707 as tb1_J101707" 'CV
        Sql_Select_Set &= ",tb1.J101708 as tb1_J101708" 'CW
        Sql_Select_Set &= ",tb1.J101709 as tb1_J101709" 'CX
        Sql_Select_Set &= ",tb1.J101710 as tb1_J101710" 'CY
        Sql_Select_Set &= ",tb1.J101711 as tb1_J101711" 'CZ
        Sql_Select_Set &= ",tb1.J101712 as tb1_J101712" 'DA
        Sql_Select_Set &= ",tb1.J101713 as tb1_J101713" 'DB
        Sql_Select_Set &= ",tb1.J101714 as tb1_J101714" 'DC
        Sql_Select_Set &= ",tb1.J101715 as tb1_J101715" 'DD
        Sql_Select_Set &= ",tb1.J101801 as tb1_J101801" 'DE
        Sql_Select_Set &= ",tb1.J101802 as tb1_J101802" 'DF
        Sql_Select_Set &= ",tb1.J101803 as tb1_J101803" 'DG
        Sql_Select_Set &= ",tb1.J101804 as tb1_J101804" 'DH
        Sql_Select_Set &= ",tb1.J101805 as tb1_J101805" 'DI
        Sql_Select_Set &= ",tb1.J101806 as tb1_J101806" 'DJ
        Sql_Select_Set &= ",tb1.J101807 as tb1_J101807" 'DK
        Sql_Select_Set &= ",tb1.J101808 as tb1_J101808" 'DL
        Sql_Select_Set &= ",tb1.J101809 as tb1_J101809" 'DM
        Sql_Select_Set &= ",tb1.J101810 as tb1_J101810" 'DN
        Sql_Select_Set &= ",tb1.J101811 as tb1_J101811" 'DO
        Sql_Select_Set &= ",tb1.J101812 as tb1_J101812" 'DP
        Sql_Select_Set &= ",tb1.J101813 as tb1_J101813" 'DQ
        Sql_Select_Set &= ",tb1.J101814 as tb1_J101814" 'DR
        Sql_Select_Set &= ",tb1.J101815 as tb1_J101815" 'DS
        ' Block 0 is placed after block 8, not first. Inserting a column anywhere shifts every
        ' later position letter.
        Sql_Select_Set &= ",tb1.J101001 as tb1_J101001" 'DT
        Sql_Select_Set &= ",tb1.J101002 as tb1_J101002" 'DU
        Sql_Select_Set &= ",tb1.J101003 as tb1_J101003" 'DV
        Sql_Select_Set &= ",tb1.J101004 as tb1_J101004" 'DW
        Sql_Select_Set &= ",tb1.J101005 as tb1_J101005" 'DX
        Sql_Select_Set &= ",tb1.J101006 as tb1_J101006" 'DY
        Sql_Select_Set &= ",tb1.J101007 as tb1_J101007" 'DZ
        Sql_Select_Set &= ",tb1.J101008 as tb1_J101008" 'EA
        Sql_Select_Set &= ",tb1.J101009 as tb1_J101009" 'EB
        Sql_Select_Set &= ",tb1.J101010 as tb1_J101010" 'EC
        Sql_Select_Set &= ",tb1.J101011 as tb1_J101011" 'ED
        Sql_Select_Set &= ",tb1.J101012 as tb1_J101012" 'EE
        Sql_Select_Set &= ",tb1.J101013 as tb1_J101013" 'EF
        Sql_Select_Set &= ",tb1.J101014 as tb1_J101014" 'EG
        Sql_Select_Set &= ",tb1.J101015 as tb1_J101015" 'EH
        ' Last tb1 block. It ends at column EW, so tb2 starts at EX.
        Sql_Select_Set &= ",tb1.J101901 as tb1_J101901" 'EI
        Sql_Select_Set &= ",tb1.J101902 as tb1_J101902" 'EJ
        Sql_Select_Set &= ",tb1.J101903 as tb1_J101903" 'EK
        Sql_Select_Set &= ",tb1.J101904 as tb1_J101904" 'EL
        Sql_Select_Set &= ",tb1.J101905 as tb1_J101905" 'EM
        Sql_Select_Set &= ",tb1.J101906 as tb1_J101906" 'EN
        Sql_Select_Set &= ",tb1.J101907 as tb1_J101907" 'EO
        Sql_Select_Set &= ",tb1.J101908 as tb1_J101908" 'EP
        Sql_Select_Set &= ",tb1.J101909 as tb1_J101909" 'EQ
        Sql_Select_Set &= ",tb1.J101910 as tb1_J101910" 'ER
        Sql_Select_Set &= ",tb1.J101911 as tb1_J101911" 'ES
        Sql_Select_Set &= ",tb1.J101912 as tb1_J101912" 'ET
        Sql_Select_Set &= ",tb1.J101913 as tb1_J101913" 'EU
        Sql_Select_Set &= ",tb1.J101914 as tb1_J101914" 'EV
        Sql_Select_Set &= ",tb1.J101915 as tb1_J101915" 'EW
        ' tb2 has the same ten-block layout as tb1: 1 through 8, then 0, then 9, 150 columns from
        ' EX to KQ.
        Sql_Select_Set &= ",tb2.J201101 as tb2_J201101" 'EX
        Sql_Select_Set &= ",tb2.J201102 as tb2_J201102" 'EY
        Sql_Select_Set &= ",tb2.J201103 as tb2_J201103" 'EZ
        Sql_Select_Set &= ",tb2.J201104 as tb2_J201104" 'FA
        Sql_Select_Set &= ",tb2.J201105 as tb2_J201105" 'FB
        Sql_Select_Set &= ",tb2.J201106 as tb2_J201106" 'FC
        Sql_Select_Set &= ",tb2.J201107 as tb2_J201107" 'FD
        Sql_Select_Set &= ",tb2.J201108 as tb2_J201108" 'FE
        Sql_Select_Set &= ",tb2.J201109 as tb2_J201109" 'FF
        Sql_Select_Set &= ",tb2.J201110 as tb2_J201110" 'FG
        Sql_Select_Set &= ",tb2.J201111 as tb2_J201111" 'FH
        Sql_Select_Set &= ",tb2.J201112 as tb2_J201112" 'FI
        Sql_Select_Set &= ",tb2.J201113 as tb2_J201113" 'FJ
        Sql_Select_Set &= ",tb2.J201114 as tb2_J201114" 'FK
        Sql_Select_Set &= ",tb2.J201115 as tb2_J201115" 'FL
        Sql_Select_Set &= ",tb2.J201201 as tb2_J201201" 'FM
        Sql_Select_Set &= ",tb2.J201202 as tb2_J201202" 'FN
        Sql_Select_Set &= ",tb2.J201203 as tb2_J201203" 'FO
        Sql_Select_Set &= ",tb2.J201204 as tb2_J201204" 'FP
        Sql_Select_Set &= ",tb2.J201205 as tb2_J201205" 'FQ
        Sql_Select_Set &= ",tb2.J201206 as tb2_J201206" 'FR
        Sql_Select_Set &= ",tb2.J201207 as tb2_J201207" 'FS
        Sql_Select_Set &= ",tb2.J201208 as tb2_J201208" 'FT
        Sql_Select_Set &= ",tb2.J201209 as tb2_J201209" 'FU
        Sql_Select_Set &= ",tb2.J201210 as tb2_J201210" 'FV
        Sql_Select_Set &= ",tb2.J201211 as tb2_J201211" 'FW
        Sql_Select_Set &= ",tb2.J201212 as tb2_J201212" 'FX
        Sql_Select_Set &= ",tb2.J201213 as tb2_J201213" 'FY
        Sql_Select_Set &= ",tb2.J201214 as tb2_J201214" 'FZ
        Sql_Select_Set &= ",tb2.J201215 as tb2_J201215" 'GA
        Sql_Select_Set &= ",tb2.J201301 as tb2_J201301" 'GB
        Sql_Select_Set &= ",tb2.J201302 as tb2_J201302" 'GC
        Sql_Select_Set &= ",tb2.J201303 as tb2_J201303" 'GD
        Sql_Select_Set &= ",tb2.J201304 as tb2_J201304" 'GE
        Sql_Select_Set &= ",tb2.J201305 as tb2_J201305" 'GF
        Sql_Select_Set &= ",tb2.J201306 as tb2_J201306" 'GG
        Sql_Select_Set &= ",tb2.J201307 as tb2_J201307" 'GH
        Sql_Select_Set &= ",tb2.J201308 as tb2_J201308" 'GI
        Sql_Select_Set &= ",tb2.J201309 as tb2_J201309" 'GJ
        Sql_Select_Set &= ",tb2.J201310 as tb2_J201310" 'GK
        Sql_Select_Set &= ",tb2.J201311 as tb2_J201311" 'GL
        Sql_Select_Set &= ",tb2.J201312 as tb2_J201312" 'GM
        Sql_Select_Set &= ",tb2.J201313 as tb2_J201313" 'GN
        Sql_Select_Set &= ",tb2.J201314 as tb2_J201314" 'GO
        Sql_Select_Set &= ",tb2.J201315 as tb2_J201315" 'GP
        Sql_Select_Set &= ",tb2.J201401 as tb2_J201401" 'GQ
        Sql_Select_Set &= ",tb2.J201402 as tb2_J201402" 'GR
        Sql_Select_Set &= ",tb2.J201403 as tb2_J201403" 'GS
        Sql_Select_Set &= ",tb2.J201404 as tb2_J201404" 'GT
        Sql_Select_Set &= ",tb2.J201405 as tb2_J201405" 'GU
        Sql_Select_Set &= ",tb2.J201406 as tb2_J201406" 'GV
        Sql_Select_Set &= ",tb2.J201407 as tb2_J201407" 'GW
        Sql_Select_Set &= ",tb2.J201408 as tb2_J201408" 'GX
        Sql_Select_Set &= ",tb2.J201409 as tb2_J201409" 'GY
        Sql_Select_Set &= ",tb2.J201410 as tb2_J201410" 'GZ
        Sql_Select_Set &= ",tb2.J201411 as tb2_J201411" 'HA
        Sql_Select_Set &= ",tb2.J201412 as tb2_J201412" 'HB
        Sql_Select_Set &= ",tb2.J201413 as tb2_J201413" 'HC
        Sql_Select_Set &= ",tb2.J201414 as tb2_J201414" 'HD
        Sql_Select_Set &= ",tb2.J201415 as tb2_J201415" 'HE
        Sql_Select_Set &= ",tb2.J201501 as tb2_J201501" 'HF
        Sql_Select_Set &= ",tb2.J201502 as tb2_J201502" 'HG
        Sql_Select_Set &= ",tb2.J201503 as tb2_J201503" 'HH
        Sql_Select_Set &= ",tb2.J201504 as tb2_J201504" 'HI
        Sql_Select_Set &= ",tb2.J201505 as tb2_J201505" 'HJ
        Sql_Select_Set &= ",tb2.J201506 as tb2_J201506" 'HK
        Sql_Select_Set &= ",tb2.J201507 as tb2_J201507" 'HL
        Sql_Select_Set &= ",tb2.J201508 as tb2_J201508" 'HM
        Sql_Select_Set &= ",tb2.J201509 as tb2_J201509" 'HN
        Sql_Select_Set &= ",tb2.J201510 as tb2_J201510" 'HO
        Sql_Select_Set &= ",tb2.J201511 as tb2_J201511" 'HP
        Sql_Select_Set &= ",tb2.J201512 as tb2_J201512" 'HQ
        Sql_Select_Set &= ",tb2.J201513 as tb2_J201513" 'HR
        Sql_Select_Set &= ",tb2.J201514 as tb2_J201514" 'HS
        Sql_Select_Set &= ",tb2.J201515 as tb2_J201515" 'HT
        Sql_Select_Set &= ",tb2.J201601 as tb2_J201601" 'HU
        Sql_Select_Set &= ",tb2.J201602 as tb2_J201602" 'HV
        Sql_Select_Set &= ",tb2.J201603 as tb2_J201603" 'HW
        Sql_Select_Set &= ",tb2.J201604 as tb2_J201604" 'HX
        Sql_Select_Set &= ",tb2.J201605 as tb2_J201605" 'HY
        Sql_Select_Set &= ",tb2.J201606 as tb2_J201606" 'HZ
        Sql_Select_Set &= ",tb2.J201607 as tb2_J201607" 'IA
        Sql_Select_Set &= ",tb2.J201608 as tb2_J201608" 'IB
        Sql_Select_Set &= ",tb2.J201609 as tb2_J201609" 'IC
        Sql_Select_Set &= ",tb2.J201610 as tb2_J201610" 'ID
        Sql_Select_Set &= ",tb2.J201611 as tb2_J201611" 'IE
        Sql_Select_Set &= ",tb2.J201612 as tb2_J201612" 'IF
        Sql_Select_Set &= ",tb2.J201613 as tb2_J201613" 'IG
        Sql_Select_Set &= ",tb2.J201614 as tb2_J201614" 'IH
        Sql_Select_Set &= ",tb2.J201615 as tb2_J201615" 'II
        Sql_Select_Set &= ",tb2.J201701 as tb2_J201701" 'IJ
        Sql_Select_Set &= ",tb2.J201702 as tb2_J201702" 'IK
        Sql_Select_Set &= ",tb2.J201703 as tb2_J201703" 'IL
        Sql_Select_Set &= ",tb2.J201704 as tb2_J201704" 'IM
        Sql_Select_Set &= ",tb2.J201705 as tb2_J201705" 'IN
        Sql_Select_Set &= ",tb2.J201706 as tb2_J201706" 'IO
        Sql_Select_Set &= ",tb2.J201707 as tb2_J201707" 'IP
        Sql_Select_Set &= ",tb2.J201708 as tb2_J201708" 'IQ
        Sql_Select_Set &= ",tb2.J201709 as tb2_J201709" 'IR
        Sql_Select_Set &= ",tb2.J201710 as tb2_J201710" 'IS
        Sql_Select_Set &= ",tb2.J201711 as tb2_J201711" 'IT
        Sql_Select_Set &= ",tb2.J201712 as tb2_J201712" 'IU
        Sql_Select_Set &= ",tb2.J201713 as tb2_J201713" 'IV
        Sql_Select_Set &= ",tb2.J201714 as tb2_J201714" 'IW
        Sql_Select_Set &= ",tb2.J201715 as tb2_J201715" 'IX
        Sql_Select_Set &= ",tb2.J201801 as tb2_J201801" 'IY
        Sql_Select_Set &= ",tb2.J201802 as tb2_J201802" 'IZ
        Sql_Select_Set &= ",tb2.J201803 as tb2_J201803" 'JA
        Sql_Select_Set &= ",tb2.J201804 as tb2_J201804" 'JB
        Sql_Select_Set &= ",tb2.J201805 as tb2_J201805" 'JC
        Sql_Select_Set &= ",tb2.J201806 as tb2_J201806" 'JD
        Sql_Select_Set &= ",tb2.J201807 as tb2_J201807" 'JE
        Sql_Select_Set &= ",tb2.J201808 as tb2_J201808" 'JF
        Sql_Select_Set &= ",tb2.J201809 as tb2_J201809" 'JG
        Sql_Select_Set &= ",tb2.J201810 as tb2_J201810" 'JH
        Sql_Select_Set &= ",tb2.J201811 as tb2_J201811" 'JI
        Sql_Select_Set &= ",tb2.J201812 as tb2_J201812" 'JJ
        Sql_Select_Set &= ",tb2.J201813 as tb2_J201813" 'JK
        Sql_Select_Set &= ",tb2.J201814 as tb2_J201814" 'JL
        Sql_Select_Set &= ",tb2.J201815 as tb2_J201815" 'JM
        Sql_Select_Set &= ",tb2.J201001 as tb2_J201001" 'JN
        Sql_Select_Set &= ",tb2.J201002 as tb2_J201002" 'JO
        Sql_Select_Set &= ",tb2.J201003 as tb2_J201003" 'JP
        Sql_Select_Set &= ",tb2.J201004 as tb2_J201004" 'JQ
        Sql_Select_Set &= ",tb2.J201005 as tb2_J201005" 'JR
        Sql_Select_Set &= ",tb2.J201006 as tb2_J201006" 'JS
        Sql_Select_Set &= ",tb2.J201007 as tb2_J201007" 'JT
        Sql_Select_Set &= ",tb2.J201008 as tb2_J201008" 'JU
        Sql_Select_Set &= ",tb2.J201009 as tb2_J201009" 'JV
        Sql_Select_Set &= ",tb2.J201010 as tb2_J201010" 'JW
        Sql_Select_Set &= ",tb2.J201011 as tb2_J201011" 'JX
        Sql_Select_Set &= ",tb2.J201012 as tb2_J201012" 'JY
        Sql_Select_Set &= ",tb2.J201013 as tb2_J201013" 'JZ
        Sql_Select_Set &= ",tb2.J201014 as tb2_J201014" 'KA
        Sql_Select_Set &= ",tb2.J201015 as tb2_J201015" 'KB
        Sql_Select_Set &= ",tb2.J201901 as tb2_J201901" 'KC
        Sql_Select_Set &= ",tb2.J201902 as tb2_J201902" 'KD
        Sql_Select_Set &= ",tb2.J201903 as tb2_J201903" 'KE
        Sql_Select_Set &= ",tb2.J201904 as tb2_J201904" 'KF
        Sql_Select_Set &= ",tb2.J201905 as tb2_J201905" 'KG
        Sql_Select_Set &= ",tb2.J201906 as tb2_J201906" 'KH
        Sql_Select_Set &= ",tb2.J201907 as tb2_J201907" 'KI
        Sql_Select_Set &= ",tb2.J201908 as tb2_J201908" 'KJ
        Sql_Select_Set &= ",tb2.J201909 as tb2_J201909" 'KK
        Sql_Select_Set &= ",tb2.J201910 as tb2_J201910" 'KL
        Sql_Select_Set &= ",tb2.J201911 as tb2_J201911" 'KM
        Sql_Select_Set &= ",tb2.J201912 as tb2_J201912" 'KN
        Sql_Select_Set &= ",tb2.J201913 as tb2_J201913" 'KO
        Sql_Select_Set &= ",tb2.J201914 as tb2_J201914" 'KP
        Sql_Select_Set &= ",tb2.J201915 as tb2_J201915" 'KQ
        ' tb3 has only nine blocks, with no block 6. Its 135 columns run from KR to PV.
        Sql_Select_Set &= ",tb3.J301101 as tb3_J301101" 'KR
        Sql_Select_Set &= ",tb3.J301102 as tb3_J301102" 'KS
        Sql_Select_Set &= ",tb3.J301103 as tb3_J301103" 'KT
        Sql_Select_Set &= ",tb3.J301104 as tb3_J301104" 'KU
        Sql_Select_Set &= ",tb3.J301105 as tb3_J301105" 'KV
        Sql_Select_Set &= ",tb3.J301106 as tb3_J301106" 'KW
        Sql_Select_Set &= ",tb3.J301107 as tb3_J301107" 'KX
        Sql_Select_Set &= ",tb3.J301108 as tb3_J301108" 'KY
        Sql_Select_Set &= ",tb3.J301109 as tb3_J301109" 'KZ
        Sql_Select_Set &= ",tb3.J301110 as tb3_J301110" 'LA
        Sql_Select_Set &= ",tb3.J301111 as tb3_J301111" 'LB
        Sql_Select_Set &= ",tb3.J301112 as tb3_J301112" 'LC
        Sql_Select_Set &= ",tb3.J301113 as tb3_J301113" 'LD
        Sql_Select_Set &= ",tb3.J301114 as tb3_J301114" 'LE
        Sql_Select_Set &= ",tb3.J301115 as tb3_J301115" 'LF
        Sql_Select_Set &= ",tb3.J301201 as tb3_J301201" 'LG
        Sql_Select_Set &= ",tb3.J301202 as tb3_J301202" 'LH
        Sql_Select_Set &= ",tb3.J301203 as tb3_J301203" 'LI
        Sql_Select_Set &= ",tb3.J301204 as tb3_J301204" 'LJ
        Sql_Select_Set &= ",tb3.J301205 as tb3_J301205" 'LK
        Sql_Select_Set &= ",tb3.J301206 as tb3_J301206" 'LL
        Sql_Select_Set &= ",tb3.J301207 as tb3_J301207" 'LM
        Sql_Select_Set &= ",tb3.J301208 as tb3_J301208" 'LN
        Sql_Select_Set &= ",tb3.J301209 as tb3_J301209" 'LO
        Sql_Select_Set &= ",tb3.J301210 as tb3_J301210" 'LP
        Sql_Select_Set &= ",tb3.J301211 as tb3_J301211" 'LQ
        Sql_Select_Set &= ",tb3.J301212 as tb3_J301212" 'LR
        Sql_Select_Set &= ",tb3.J301213 as tb3_J301213" 'LS
        Sql_Select_Set &= ",tb3.J301214 as tb3_J301214" 'LT
        Sql_Select_Set &= ",tb3.J301215 as tb3_J301215" 'LU
        Sql_Select_Set &= ",tb3.J301301 as tb3_J301301" 'LV
        Sql_Select_Set &= ",tb3.J301302 as tb3_J301302" 'LW
        Sql_Select_Set &= ",tb3.J301303 as tb3_J301303" 'LX
        Sql_Select_Set &= ",tb3.J301304 as tb3_J301304" 'LY
        Sql_Select_Set &= ",tb3.J301305 as tb3_J301305" 'LZ
        Sql_Select_Set &= ",tb3.J301306 as tb3_J301306" 'MA
        Sql_Select_Set &= ",tb3.J301307 as tb3_J301307" 'MB
        Sql_Select_Set &= ",tb3.J301308 as tb3_J301308" 'MC
        Sql_Select_Set &= ",tb3.J301309 as tb3_J301309" 'MD
        Sql_Select_Set &= ",tb3.J301310 as tb3_J301310" 'ME
        Sql_Select_Set &= ",tb3.J301311 as tb3_J301311" 'MF
        Sql_Select_Set &= ",tb3.J301312 as tb3_J301312" 'MG
        Sql_Select_Set &= ",tb3.J301313 as tb3_J301313" 'MH
        Sql_Select_Set &= ",tb3.J301314 as tb3_J301314" 'MI
        Sql_Select_Set &= ",tb3.J301315 as tb3_J301315" 'MJ
        Sql_Select_Set &= ",tb3.J301401 as tb3_J301401" 'MK
        Sql_Select_Set &= ",tb3.J301402 as tb3_J301402" 'ML
        Sql_Select_Set &= ",tb3.J301403 as tb3_J301403" 'MM
        Sql_Select_Set &= ",tb3.J301404 as tb3_J301404" 'MN
        Sql_Select_Set &= ",tb3.J301405 as tb3_J301405" 'MO
        Sql_Select_Set &= ",tb3.J301406 as tb3_J301406" 'MP
        Sql_Select_Set &= ",tb3.J301407 as tb3_J301407" 'MQ
        Sql_Select_Set &= ",tb3.J301408 as tb3_J301408" 'MR
        Sql_Select_Set &= ",tb3.J301409 as tb3_J301409" 'MS
        Sql_Select_Set &= ",tb3.J301410 as tb3_J301410" 'MT
        Sql_Select_Set &= ",tb3.J301411 as tb3_J301411" 'MU
        Sql_Select_Set &= ",tb3.J301412 as tb3_J301412" 'MV
        Sql_Select_Set &= ",tb3.J301413 as tb3_J301413" 'MW
        Sql_Select_Set &= ",tb3.J301414 as tb3_J301414" 'MX
        Sql_Select_Set &= ",tb3.J301415 as tb3_J301415" 'MY
        Sql_Select_Set &= ",tb3.J301501 as tb3_J301501" 'MZ
        Sql_Select_Set &= ",tb3.J301502 as tb3_J301502" 'NA
        Sql_Select_Set &= ",tb3.J301503 as tb3_J301503" 'NB
        Sql_Select_Set &= ",tb3.J301504 as tb3_J301504" 'NC
        Sql_Select_Set &= ",tb3.J301505 as tb3_J301505" 'ND
        Sql_Select_Set &= ",tb3.J301506 as tb3_J301506" 'NE
        Sql_Select_Set &= ",tb3.J301507 as tb3_J301507" 'NF
        Sql_Select_Set &= ",tb3.J301508 as tb3_J301508" 'NG
        Sql_Select_Set &= ",tb3.J301509 as tb3_J301509" 'NH
        Sql_Select_Set &= ",tb3.J301510 as tb3_J301510" 'NI
        Sql_Select_Set &= ",tb3.J301511 as tb3_J301511" 'NJ
        Sql_Select_Set &= ",tb3.J301512 as tb3_J301512" 'NK
        Sql_Select_Set &= ",tb3.J301513 as tb3_J301513" 'NL
        Sql_Select_Set &= ",tb3.J301514 as tb3_J301514" 'NM
        Sql_Select_Set &= ",tb3.J301515 as tb3_J301515" 'NN
        ' Block 7 follows block 5 directly because tb3 has no block 6 here.
        Sql_Select_Set &= ",tb3.J301701 as tb3_J301701" 'NO
        Sql_Select_Set &= ",tb3.J301702 as tb3_J301702" 'NP
        Sql_Select_Set &= ",tb3.J301703 as tb3_J301703" 'NQ
        Sql_Select_Set &= ",tb3.J301704 as tb3_J301704" 'NR
        Sql_Select_Set &= ",tb3.J301705 as tb3_J301705" 'NS
        Sql_Select_Set &= ",tb3.J301706 as tb3_J301706" 'NT
        Sql_Select_Set &= ",tb3.J301707 as tb3_J301707" 'NU
        Sql_Select_Set &= ",tb3.J301708 as tb3_J301708" 'NV
        Sql_Select_Set &= ",tb3.J301709 as tb3_J301709" 'NW
        Sql_Select_Set &= ",tb3.J301710 as tb3_J301710" 'NX
        Sql_Select_Set &= ",tb3.J301711 as tb3_J301711" 'NY
        Sql_Select_Set &= ",tb3.J301712 as tb3_J301712" 'NZ
        Sql_Select_Set &= ",tb3.J301713 as tb3_J301713" 'OA
        Sql_Select_Set &= ",tb3.J301714 as tb3_J301714" 'OB
        Sql_Select_Set &= ",tb3.J301715 as tb3_J301715" 'OC
        Sql_Select_Set &= ",tb3.J301801 as tb3_J301801" 'OD
        Sql_Select_Set &= ",tb3.J301802 as tb3_J301802" 'OE
        Sql_Select_Set &= ",tb3.J301803 as tb3_J301803" 'OF
        Sql_Select_Set &= ",tb3.J301804 as tb3_J301804" 'OG
        Sql_Select_Set &= ",tb3.J301805 as tb3_J301805" 'OH
        Sql_Select_Set &= ",tb3.J301806 as tb3_J301806" 'OI
        Sql_Select_Set &= ",tb3.J301807 as tb3_J301807" 'OJ
        Sql_Select_Set &= ",tb3.J301808 as tb3_J301808" 'OK
        Sql_Select_Set &= ",tb3.J301809 as tb3_J301809" 'OL
        Sql_Select_Set &= ",tb3.J301810 as tb3_J301810" 'OM
        Sql_Select_Set &= ",tb3.J301811 as tb3_J301811" 'ON
        Sql_Select_Set &= ",tb3.J301812 as tb3_J301812" 'OO
        Sql_Select_Set &= ",tb3.J301813 as tb3_J301813" 'OP
        Sql_Select_Set &= ",tb3.J301814 as tb3_J301814" 'OQ
        Sql_Select_Set &= ",tb3.J301815 as tb3_J301815" 'OR
        Sql_Select_Set &= ",tb3.J301001 as tb3_J301001" 'OS
        Sql_Select_Set &= ",tb3.J301002 as tb3_J301002" 'OT
        Sql_Select_Set &= ",tb3.J301003 as tb3_J301003" 'OU
        Sql_Select_Set &= ",tb3.J301004 as tb3_J301004" 'OV
        Sql_Select_Set &= ",tb3.J301005 as tb3_J301005" 'OW
        Sql_Select_Set &= ",tb3.J301006 as tb3_J301006" 'OX
        Sql_Select_Set &= ",tb3.J301007 as tb3_J301007" 'OY
        Sql_Select_Set &= ",tb3.J301008 as tb3_J301008" 'OZ
        Sql_Select_Set &= ",tb3.J301009 as tb3_J301009" 'PA
        Sql_Select_Set &= ",tb3.J301010 as tb3_J301010" 'PB
        Sql_Select_Set &= ",tb3.J301011 as tb3_J301011" 'PC
        Sql_Select_Set &= ",tb3.J301012 as tb3_J301012" 'PD
        Sql_Select_Set &= ",tb3.J301013 as tb3_J301013" 'PE
        Sql_Select_Set &= ",tb3.J301014 as tb3_J301014" 'PF
        Sql_Select_Set &= ",tb3.J301015 as tb3_J301015" 'PG
        Sql_Select_Set &= ",tb3.J301901 as tb3_J301901" 'PH
        Sql_Select_Set &= ",tb3.J301902 as tb3_J301902" 'PI
        Sql_Select_Set &= ",tb3.J301903 as tb3_J301903" 'PJ
        Sql_Select_Set &= ",tb3.J301904 as tb3_J301904" 'PK
        Sql_Select_Set &= ",tb3.J301905 as tb3_J301905" 'PL
        Sql_Select_Set &= ",tb3.J301906 as tb3_J301906" 'PM
        Sql_Select_Set &= ",tb3.J301907 as tb3_J301907" 'PN
        Sql_Select_Set &= ",tb3.J301908 as tb3_J301908" 'PO
        Sql_Select_Set &= ",tb3.J301909 as tb3_J301909" 'PP
        Sql_Select_Set &= ",tb3.J301910 as tb3_J301910" 'PQ
        Sql_Select_Set &= ",tb3.J301911 as tb3_J301911" 'PR
        Sql_Select_Set &= ",tb3.J301912 as tb3_J301912" 'PS
        Sql_Select_Set &= ",tb3.J301913 as tb3_J301913" 'PT
        Sql_Select_Set &= ",tb3.J301914 as tb3_J301914" 'PU
        Sql_Select_Set &= ",tb3.J301915 as tb3_J301915" 'PV
        ' tb4 follows tb3's nine-block pattern with no block 6, 135 columns from PW to VA.
        Sql_Select_Set &= ",tb4.J401101 as tb4_J401101" 'PW
        Sql_Select_Set &= ",tb4.J401102 as tb4_J401102" 'PX
        Sql_Select_Set &= ",tb4.J401103 as tb4_J401103" 'PY
        Sql_Select_Set &= ",tb4.J401104 as tb4_J401104" 'PZ
        Sql_Select_Set &= ",tb4.J401105 as tb4_J401105" 'QA
        Sql_Select_Set &= ",tb4.J401106 as tb4_J401106" 'QB
        Sql_Select_Set &= ",tb4.J401107 as tb4_J401107" 'QC
        Sql_Select_Set &= ",tb4.J401108 as tb4_J401108" 'QD
        Sql_Select_Set &= ",tb4.J401109 as tb4_J401109" 'QE
        Sql_Select_Set &= ",tb4.J401110 as tb4_J401110" 'QF
        Sql_Select_Set &= ",tb4.J401111 as tb4_J401111" 'QG
        Sql_Select_Set &= ",tb4.J401112 as tb4_J401112" 'QH
        Sql_Select_Set &= ",tb4.J401113 as tb4_J401113" 'QI
        Sql_Select_Set &= ",tb4.J401114 as tb4_J401114" 'QJ
        Sql_Select_Set &= ",tb4.J401115 as tb4_J401115" 'QK
        Sql_Select_Set &= ",tb4.J401201 as tb4_J401201" 'QL
        Sql_Select_Set &= ",tb4.J401202 as tb4_J401202" 'QM
        Sql_Select_Set &= ",tb4.J401203 as tb4_J401203" 'QN
        Sql_Select_Set &= ",tb4.J401204 as tb4_J401204" 'QO
        Sql_Select_Set &= ",tb4.J401205 as tb4_J401205" 'QP
        Sql_Select_Set &= ",tb4.J401206 as tb4_J401206" 'QQ
        Sql_Select_Set &= ",tb4.J401207 as tb4_J401207" 'QR
        Sql_Select_Set &= ",tb4.J401208 as tb4_J401208" 'QS
        Sql_Select_Set &= ",tb4.J401209 as tb4_J401209" 'QT
        Sql_Select_Set &= ",tb4.J401210 as tb4_J401210" 'QU
        Sql_Select_Set &= ",tb4.J401211 as tb4_J401211" 'QV
        Sql_Select_Set &= ",tb4.J401212 as tb4_J401212" 'QW
        Sql_Select_Set &= ",tb4.J401213 as tb4_J401213" 'QX
        Sql_Select_Set &= ",tb4.J401214 as tb4_J401214" 'QY
        Sql_Select_Set &= ",tb4.J401215 as tb4_J401215" 'QZ
        Sql_Select_Set &= ",tb4.J401301 as tb4_J401301" 'RA
        Sql_Select_Set &= ",tb4.J401302 as tb4_J401302" 'RB
        Sql_Select_Set &= ",tb4.J401303 as tb4_J401303" 'RC
        Sql_Select_Set &= ",tb4.J401304 as tb4_J401304" 'RD
        Sql_Select_Set &= ",tb4.J401305 as tb4_J401305" 'RE
        Sql_Select_Set &= ",tb4.J401306 as tb4_J401306" 'RF
        Sql_Select_Set &= ",tb4.J401307 as tb4_J401307" 'RG
        Sql_Select_Set &= ",tb4.J401308 as tb4_J401308" 'RH
        Sql_Select_Set &= ",tb4.J401309 as tb4_J401309" 'RI
        Sql_Select_Set &= ",tb4.J401310 as tb4_J401310" 'RJ
        Sql_Select_Set &= ",tb4.J401311 as tb4_J401311" 'RK
        Sql_Select_Set &= ",tb4.J401312 as tb4_J401312" 'RL
        Sql_Select_Set &= ",tb4.J401313 as tb4_J401313" 'RM
        Sql_Select_Set &= ",tb4.J401314 as tb4_J401314" 'RN
        Sql_Select_Set &= ",tb4.J401315 as tb4_J401315" 'RO
        Sql_Select_Set &= ",tb4.J401401 as tb4_J401401" 'RP
        Sql_Select_Set &= ",tb4.J401402 as tb4_J401402" 'RQ
        Sql_Select_Set &= ",tb4.J401403 as tb4_J401403" 'RR
        Sql_Select_Set &= ",tb4.J401404 as tb4_J401404" 'RS
        Sql_Select_Set &= ",tb4.J401405 as tb4_J401405" 'RT
        Sql_Select_Set &= ",tb4.J401406 as tb4_J401406" 'RU
        Sql_Select_Set &= ",tb4.J401407 as tb4_J401407" 'RV
        Sql_Select_Set &= ",tb4.J401408 as tb4_J401408" 'RW
        Sql_Select_Set &= ",tb4.J401409 as tb4_J401409" 'RX
        Sql_Select_Set &= ",tb4.J401410 as tb4_J401410" 'RY
        Sql_Select_Set &= ",tb4.J401411 as tb4_J401411" 'RZ
        Sql_Select_Set &= ",tb4.J401412 as tb4_J401412" 'SA
        Sql_Select_Set &= ",tb4.J401413 as tb4_J401413" 'SB
        Sql_Select_Set &= ",tb4.J401414 as tb4_J401414" 'SC
        Sql_Select_Set &= ",tb4.J401415 as tb4_J401415" 'SD
        Sql_Select_Set &= ",tb4.J401501 as tb4_J401501" 'SE
        Sql_Select_Set &= ",tb4.J401502 as tb4_J401502" 'SF
        Sql_Select_Set &= ",tb4.J401503 as tb4_J401503" 'SG
        Sql_Select_Set &= ",tb4.J401504 as tb4_J401504" 'SH
        Sql_Select_Set &= ",tb4.J401505 as tb4_J401505" 'SI
        Sql_Select_Set &= ",tb4.J401506 as tb4_J401506" 'SJ
        Sql_Select_Set &= ",tb4.J401507 as tb4_J401507" 'SK
        Sql_Select_Set &= ",tb4.J401508 as tb4_J401508" 'SL
        Sql_Select_Set &= ",tb4.J401509 as tb4_J401509" 'SM
        Sql_Select_Set &= ",tb4.J401510 as tb4_J401510" 'SN
        Sql_Select_Set &= ",tb4.J401511 as tb4_J401511" 'SO
        Sql_Select_Set &= ",tb4.J401512 as tb4_J401512" 'SP
        Sql_Select_Set &= ",tb4.J401513 as tb4_J401513" 'SQ
        Sql_Select_Set &= ",tb4.J401514 as tb4_J401514" 'SR
        Sql_Select_Set &= ",tb4.J401515 as tb4_J401515" 'SS
        ' As in tb3, block 7 comes right after block 5.
        Sql_Select_Set &= ",tb4.J401701 as tb4_J401701" 'ST
        Sql_Select_Set &= ",tb4.J401702 as tb4_J401702" 'SU
        Sql_Select_Set &= ",tb4.J401703 as tb4_J401703" 'SV
        Sql_Select_Set &= ",tb4.J401704 as tb4_J401704" 'SW
        Sql_Select_Set &= ",tb4.J401705 as tb4_J401705" 'SX
        Sql_Select_Set &= ",tb4.J401706 as tb4_J401706" 'SY
        Sql_Select_Set &= ",tb4.J401707 as tb4_J401707" 'SZ
        Sql_Select_Set &= ",tb4.J401708 as tb4_J401708" 'TA
        Sql_Select_Set &= ",tb4.J401709 as tb4_J401709" 'TB
        Sql_Select_Set &= ",tb4.J401710 as tb4_J401710" 'TC
        Sql_Select_Set &= ",tb4.J401711 as tb4_J401711" 'TD
        Sql_Select_Set &= ",tb4.J401712 as tb4_J401712" 'TE
        Sql_Select_Set &= ",tb4.J401713 as tb4_J401713" 'TF
        Sql_Select_Set &= ",tb4.J401714 as tb4_J401714" 'TG
        Sql_Select_Set &= ",tb4.J401715 as tb4_J401715" 'TH
        Sql_Select_Set &= ",tb4.J401801 as tb4_J401801" 'TI
        Sql_Select_Set &= ",tb4.J401802 as tb4_J401802" 'TJ
        Sql_Select_Set &= ",tb4.J401803 as tb4_J401803" 'TK
        Sql_Select_Set &= ",tb4.J401804 as tb4_J401804" 'TL
        Sql_Select_Set &= ",tb4.J401805 as tb4_J401805" 'TM
        Sql_Select_Set &= ",tb4.J401806 as tb4_J401806" 'TN
        Sql_Select_Set &= ",tb4.J401807 as tb4_J401807" 'TO
        Sql_Select_Set &= ",tb4.J401808 as tb4_J401808" 'TP
        Sql_Select_Set &= ",tb4.J401809 as tb4_J401809" 'TQ
        Sql_Select_Set &= ",tb4.J401810 as tb4_J401810" 'TR
        Sql_Select_Set &= ",tb4.J401811 as tb4_J401811" 'TS
        Sql_Select_Set &= ",tb4.J401812 as tb4_J401812" 'TT
        Sql_Select_Set &= ",tb4.J401813 as tb4_J401813" 'TU
        Sql_Select_Set &= ",tb4.J401814 as tb4_J401814" 'TV
        Sql_Select_Set &= ",tb4.J401815 as tb4_J401815" 'TW
        Sql_Select_Set &= ",tb4.J401001 as tb4_J401001" 'TX
        Sql_Select_Set &= ",tb4.J401002 as tb4_J401002" 'TY
        Sql_Select_Set &= ",tb4.J401003 as tb4_J401003" 'TZ
        Sql_Select_Set &= ",tb4.J401004 as tb4_J401004" 'UA
        Sql_Select_Set &= ",tb4.J401005 as tb4_J401005" 'UB
        Sql_Select_Set &= ",tb4.J401006 as tb4_J401006" 'UC
        Sql_Select_Set &= ",tb4.J401007 as tb4_J401007" 'UD
        Sql_Select_Set &= ",tb4.J401008 as tb4_J401008" 'UE
        Sql_Select_Set &= ",tb4.J401009 as tb4_J401009" 'UF
        Sql_Select_Set &= ",tb4.J401010 as tb4_J401010" 'UG
        Sql_Select_Set &= ",tb4.J401011 as tb4_J401011" 'UH
        Sql_Select_Set &= ",tb4.J401012 as tb4_J401012" 'UI
        Sql_Select_Set &= ",tb4.J401013 as tb4_J401013" 'UJ
        Sql_Select_Set &= ",tb4.J401014 as tb4_J401014" 'UK
        Sql_Select_Set &= ",tb4.J401015 as tb4_J401015" 'UL
        Sql_Select_Set &= ",tb4.J401901 as tb4_J401901" 'UM
        Sql_Select_Set &= ",tb4.J401902 as tb4_J401902" 'UN
        Sql_Select_Set &= ",tb4.J401903 as tb4_J401903" 'UO
        Sql_Select_Set &= ",tb4.J401904 as tb4_J401904" 'UP
        Sql_Select_Set &= ",tb4.J401905 as tb4_J401905" 'UQ
        Sql_Select_Set &= ",tb4.J401906 as tb4_J401906" 'UR
        Sql_Select_Set &= ",tb4.J401907 as tb4_J401907" 'US
        Sql_Select_Set &= ",tb4.J401908 as tb4_J401908" 'UT
        Sql_Select_Set &= ",tb4.J401909 as tb4_J401909" 'UU
        Sql_Select_Set &= ",tb4.J401910 as tb4_J401910" 'UV
        Sql_Select_Set &= ",tb4.J401911 as tb4_J401911" 'UW
        Sql_Select_Set &= ",tb4.J401912 as tb4_J401912" 'UX
        Sql_Select_Set &= ",tb4.J401913 as tb4_J401913" 'UY
        Sql_Select_Set &= ",tb4.J401914 as tb4_J401914" 'UZ
        Sql_Select_Set &= ",tb4.J401915 as tb4_J401915" 'VA
        ' A scalar subquery returns NULL when no master row has this TCD/HCD. If more than one row
        ' matches, the database rejects the query. The same name is also available as hm1_HNM
        ' through the hm1 join.
        Sql_Select_Set &= ",(select HNM from 保険者マスタ where " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as HNAME"
        ' Each of these columns is its own scalar subquery on JISY08KF722. The key is the current
        ' row's year, prefecture and insurer plus the KBN code taken from gskbn1. With no matching
        ' row the column is NULL, and with two or more rows the whole query fails.
        Sql_Select_Set &= ",(select J1501 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J1501"
        Sql_Select_Set &= ",(select J1502 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J1502"
        Sql_Select_Set &= ",(select J1503 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J1503"
        Sql_Select_Set &= ",(select J1504 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J1504"
        Sql_Select_Set &= ",(select J1505 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J1505"
        Sql_Select_Set &= ",(select J1506 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J1506"
        Sql_Select_Set &= ",(select J1508 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J1508"
        Sql_Select_Set &= ",(select J1509 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J1509"
        ' Second group of the same lookup. Its suffixes skip 06 as well as 07, unlike the group
        ' before it.
        Sql_Select_Set &= ",(select J3501 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J3501"
        Sql_Select_Set &= ",(select J3502 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J3502"
        Sql_Select_Set &= ",(select J3503 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J3503"
        Sql_Select_Set &= ",(select J3504 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J3504"
        Sql_Select_Set &= ",(select J3505 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J3505"
        Sql_Select_Set &= ",(select J3508 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J3508"
        Sql_Select_Set &= ",(select J3509 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J3509"
        ' A single column standing between the 15xx/35xx groups and the 25xx/45xx groups. It uses
        ' the same key and KBN as the others.
        Sql_Select_Set &= ",(select J0151 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J0151"
        ' Third group; like the first, it has suffixes 01 to 06, then 08 and 09.
        Sql_Select_Set &= ",(select J2501 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J2501"
        Sql_Select_Set &= ",(select J2502 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J2502"
        Sql_Select_Set &= ",(select J2503 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J2503"
        Sql_Select_Set &= ",(select J2504 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J2504"
        Sql_Select_Set &= ",(select J2505 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J2505"
        Sql_Select_Set &= ",(select J2506 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J2506"
        Sql_Select_Set &= ",(select J2508 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J2508"
        Sql_Select_Set &= ",(select J2509 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J2509"
        ' Last group, with the same suffix gaps as the 35xx group.
        Sql_Select_Set &= ",(select J4501 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J4501"
        Sql_Select_Set &= ",(select J4502 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J4502"
        Sql_Select_Set &= ",(select J4503 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J4503"
        Sql_Select_Set &= ",(select J4504 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J4504"
        Sql_Select_Set &= ",(select J4505 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J4505"
        Sql_Select_Set &= ",(select J4508 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J4508"
        Sql_Select_Set &= ",(select J4509 from JISY08KF722 where " & " NENDO=tb1.NENDO " & " and " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD " & " and " & " KBN='" & vKbn & "') as J4509"
        ' The era text is computed in .NET and placed in the SQL as a quoted literal, so every row
        ' carries the same value. The spaces that GetWareki returns are stripped before it is
        ' embedded.
        Sql_Select_Set &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 label the years 1 to 5 after gﾈﾝﾄﾞ. DateAdd with "yyyy" moves the
        ' calendar year and keeps month and day. For example, 2024-04-01 plus 3 gives 2027-04-01
        ' for Wareki3. A 29 February start becomes 28 February in a non-leap year.
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' Wareki01 to Wareki05 go back 1 to 5 years the same way. For example, 2024-04-01 gives
        ' 2021-04-01 for Wareki03.
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' hm1 and tm1 come from the left joins below, so a missing master row gives NULL names
        ' rather than dropping the data row.
        Sql_Select_Set &= ", hm1.TNM as hm1_TNM"
        Sql_Select_Set &= ", hm1.HNM as hm1_HNM"
        Sql_Select_Set &= ", tm1.TNM as tm1_TNM"
        ' Shows the three-digit code: oldhcd when it is greater than zero, otherwise hcd. 'FM000'
        ' zero-pads with no leading sign space. For example, oldhcd 7 gives "007". If oldhcd is 0
        ' or NULL, the comparison is not true, so hcd 12 gives "012".
        Sql_Select_Set &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        '印刷F
        Sql_Select_Set &= ", jm1.印刷F as jm1_印刷F"
        ' Check date and time from the same jm1 row; the time is turned into text as
        ' hours:minutes:seconds on a 24-hour clock.
        Sql_Select_Set &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql_Select_Set &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Era name and start date for three reference dates: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3
        ' for dTempDate. A pair is NULL when no GENGO row covers its date.
        Sql_Select_Set &= ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set &= ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set &= ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set &= ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set &= ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set &= ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999. Those insurers step
        ' back three months and all others two. For example, insurer 150 with gﾈﾝｹﾞﾂ 2025-06-01
        ' gives 2025-03-01, and insurer 300 gives 2025-04-01. IIf evaluates both DateAdd calls and
        ' returns Object, which is converted back to Date.
        Dim dTempDate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' The Date becomes text through default string conversion, so the form of stuki follows
        ' the server's culture settings. The date is inserted as a string literal, not a date
        ' value.
        Sql_Select_Set &= ",'" & dTempDate & "' as stuki"

        ' Matches the raw gskbn1 exactly, so it picks the same code as the KBN lookups. Each code
        ' has a base form and a Z form; the Z form adds the continuation-sheet marker to the form
        ' name and keeps the same target-year label.
        Select Case gskbn1

            ' The codes run 7211 to 7219 for parts 1 to 9, with the year label moving forward one
            ' fiscal year per step.
            Case "7211"
                Sql_Select_Set &= ",'様式第７－２（その１－１）附表' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            ' The Z variant prints the same data columns as its base code. Only the heading text
            ' differs, because the KBN lookup still uses the full gskbn1, Z included.
            Case "7211Z"
                Sql_Select_Set &= ",'様式第７－２（その１－１）附表（続紙）' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7212"
                Sql_Select_Set &= ",'様式第７－２（その１－２）附表' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（平成28年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7212Z"
                Sql_Select_Set &= ",'様式第７－２（その１－２）附表（続紙）' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（平成28年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7213"
                Sql_Select_Set &= ",'様式第７－２（その１－３）附表' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（平成29年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7213Z"
                Sql_Select_Set &= ",'様式第７－２（その１－３）附表（続紙）' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（平成29年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7214"
                Sql_Select_Set &= ",'様式第７－２（その１－４）附表' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（平成30年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7214Z"
                Sql_Select_Set &= ",'様式第７－２（その１－４）附表（続紙）' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（平成30年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7215"
                Sql_Select_Set &= ",'様式第７－２（その１－５）附表' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（令和１年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7215Z"
                Sql_Select_Set &= ",'様式第７－２（その１－５）附表（続紙）' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（令和１年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7216"
                Sql_Select_Set &= ",'様式第７－２（その１－６）附表' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（令和２年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7216Z"
                Sql_Select_Set &= ",'様式第７－２（その１－６）附表（続紙）' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（令和２年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7217"
                Sql_Select_Set &= ",'様式第７－２（その１－７）附表' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（令和３年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7217Z"
                Sql_Select_Set &= ",'様式第７－２（その１－７）附表（続紙）' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（令和３年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7218"
                Sql_Select_Set &= ",'様式第７－２（その１－８）附表' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（令和４年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7218Z"
                Sql_Select_Set &= ",'様式第７－２（その１－８）附表（続紙）' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（令和４年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7219"
                Sql_Select_Set &= ",'様式第７－２（その１－９）附表' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（令和５年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7219Z"
                Sql_Select_Set &= ",'様式第７－２（その１－９）附表（続紙）' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（令和５年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            ' The tenth part uses the letter A, not a two-digit number, so the code stays four
            ' characters. Adding an eleventh part needs a new code and a new Case.
            Case "721A"
                Sql_Select_Set &= ",'様式第７－２（その１－１０）附表' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（令和６年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "721AZ"
                Sql_Select_Set &= ",'様式第７－２（その１－１０）附表（続紙）' as 様式名"
                Sql_Select_Set &= ",'（国保組合従来分（令和６年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            ' Any other code still yields both columns as empty strings. The report fields
            ' therefore always exist, and the query and rendering proceed with a blank heading.
            Case Else
                Sql_Select_Set &= ",'' as 様式名"
                Sql_Select_Set &= ",'' as 対象年度"

        End Select

        ' tb1 is the driving table; the WHERE clause and the ORDER BY both use its columns.
        Sql_Select_Set &= " from JISYFINP1 as tb1"
        ' Inner joins mean a tb1 row is reported only when JISYFINP2, 3 and 4 all have a row for
        ' the same year, prefecture and insurer. If any one is missing, that insurer disappears
        ' from the report.
        Sql_Select_Set &= " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        Sql_Select_Set &= " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        Sql_Select_Set &= " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        ' The master lookups are left joins, so missing master data leaves name columns NULL
        ' instead of removing rows.
        Sql_Select_Set &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' Joined on TCD alone, so at most the prefecture's own row is expected. Several rows with
        ' the same TCD would repeat each data row.
        Sql_Select_Set &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column yields distinct status rows. The join then keeps only
        ' DIV 'J'. If one year, prefecture and insurer has several distinct 'J' rows, such as
        ' different check times, the data row appears once for each.
        Sql_Select_Set &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間)" & " as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The era is the GENGO row whose SDATE to EDATE range covers gﾈﾝﾄﾞ, written as yyyyMMdd.
        ' That 8-digit form sorts in date order, so the range test works when SDATE and EDATE hold
        ' the same form. These joins do not reference tb1, so they add the same columns to every
        ' row.
        Sql_Select_Set &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same range lookup for gﾈﾝｹﾞﾂ.
        Sql_Select_Set &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Same range lookup for dTempDate, the date stepped back two or three months above.
        Sql_Select_Set &= " left join GENGO as gm3 on gm3.SDATE <= '" & dTempDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dTempDate.ToString("yyyyMMdd") & "'"

        ' The year filter places gﾈﾝﾄﾞ inside quotes, and its text comes from the default
        ' Date-to-string conversion. The prefecture is compared as an unquoted integer. The
        ' insurer number is not filtered, so every insurer in the prefecture is returned.
        Sql_Select_Set &= "  where" & " tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
        & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        ' One row per insurer in hcd order. The report receives rows in this order, plus any
        ' repeats from the jm1 or tm1 joins.
        Sql_Select_Set &= " order by tb1.hcd"
        ' The semicolon ends the single statement passed to ExecuteSql3.
        Sql_Select_Set &= ";"

    End Function

    ''' <summary>
    ''' Reports an error in the page by writing a script that opens a browser alert. pMsg1 names the
    ''' method and pMsg2 carries the message text, shown on two lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim vMessage As String
        ' The script tag is written straight into the response, so the alert appears only when the
        ' browser renders the output as HTML.
        vMessage = "<script language=javascript>"

        ' JavaScriptStringEncode escapes quotes, backslashes and control characters, so a message
        ' such as can't connect cannot end the alert string early. The "\n" between the parts is a
        ' JavaScript escape that puts the method name and the message on separate lines.
        vMessage = vMessage & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"

        vMessage = vMessage & "</script>"
        ' Written during the Catch, before Finally disconnects; the page output is what remains
        ' for the response.
        Response.Write(vMessage)
    End Sub

End Class
