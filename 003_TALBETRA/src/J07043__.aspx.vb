' Produces a PDF of the J07043公印 report and sends it as the entire response. Page_Load copies the
' session's Param_Struct into fields, builds one SELECT with Sql_Select_Set, runs it over ODBC and
' binds the first result table to the local RDLC report as DataSet1 before rendering. The query
' reads JISY093公 rows for the session's TCD with HCD fixed at 999. It joins names and three GENGO
' rows, and adds year-label and stuki columns computed in .NET. Ending the response after the
' bytes is expected; any other exception becomes a script alert through JMsgBox, and the
' connection is closed in every case.
Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class J07043公印
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Copies of the session values, filled at the start of each Page_Load; the query and the check
    ''' key are built from these.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Month value: stuki is taken three or two months before it, and gm2 is the GENGO row whose
    ''' range contains it.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Drives the NENDO filter, the eleven Wareki columns and the gm1 GENGO row.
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
    ''' <summary>
    ''' Built from the year of gﾈﾝﾄﾞ (4 characters), the year and month of gﾈﾝｹﾞﾂ (6), and
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv padded to 2, 3 and 2 digits. That gives 17 characters
    ''' while the numbers fit their widths. TCD 5, HCD 999 and gdiv 1 end the key in 0599901.
    ''' </summary>
    Private gchkkey As String
    ''' <summary>
    ''' Declared with upper bound 8, so it has nine elements, 0 to 8.
    ''' </summary>
    Private gupdchk(8) As String
    Private cm As New ClsCommon
    ''' <summary>
    ''' Starts as a new Param_Struct and is replaced by the session copy in Page_Load.
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Each load re-reads the session, queries the database, renders the report to PDF and writes
    ''' it out.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim myPath As String
        Dim odbc As OdbcDbIf
        Dim tds As DataSet
        Dim rds As ReportDataSource

        ' Without Session("Param"), the user is sent to the login page with mode=timeout.
        ' Response.Redirect ends the response there, so the fields below are never filled from an
        ' absent session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        'ユーザーＩＤ取得
        guserid = pm.guserid
        'ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        'ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        '年月
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        '年度
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        'データ区分
        gdiv = pm.gdiv
        'pmenu,smenuの呼び元
        gmenu = pm.gmenu
        '依頼情報
        gikbn1 = pm.gikbn1          '依頼データ区分
        gikbn2 = pm.gikbn2          '依頼データ項目
        gikbn3 = pm.gikbn3          '依頼データフラグ
        gskbn1 = pm.gskbn1          '決済データ区分
        gskbn2 = pm.gskbn2          '決済データ項目
        gskbn3 = pm.gskbn3          '決済データフラグ

        'データ更新排他制御に使用するキー
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical folder of the application root; the .rdlc file is loaded from there.
        myPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        odbc = New OdbcDbIf
        ' Placeholder until ExecuteSql3 returns the DataSet that replaces it.
        tds = New DataSet("DataSet1")
        rds = New ReportDataSource()

        Dim SqlText As String
        SqlText = Sql_Select_Set()

        Try
            'ODBCデータベースへの接続
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            tds = odbc.ExecuteSql3(SqlText, -1)

            ' Reset clears any earlier report definition and data sources before the path and the
            ' single source are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = myPath & "J07043公印.rdlc"

            ' The source name must equal the dataset name inside J07043公印.rdlc, or the report
            ' cannot find its data.
            rds.Name = "DataSet1"
            ' Only Tables(0) is bound; if the query returns no row, the report receives an empty
            ' table.
            rds.Value = tds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            Dim mimetype As String = Nothing
            Dim encoding As String = Nothing
            Dim filenameExtension As String = Nothing
            Dim streamids() As String = Nothing
            Dim warnings() As Warning = Nothing
            Dim bytes As Byte()
            ' Renders the report in memory as PDF bytes; the out parameters receive the MIME type,
            ' encoding, extension, stream ids and warnings.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, mimetype, encoding, filenameExtension, streamids, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException. The first Catch
            ' takes it with an empty body so a normal finish is not reported as an error, and
            ' Finally still disconnects.
            Response.End()


            tds.Dispose()
            rds = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Other failures, such as a connection error or a report file that cannot be loaded,
            ' are shown as an alert instead of a PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            'データベース切断
            odbc.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the report query as one SQL string. It selects tb1 columns renamed with a tb1_
    ''' prefix, literal label columns computed here, and joined names and era rows, filtered to one
    ''' NENDO and TCD with HCD 999.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""

        Sql_Select_Set = "select "

        'タイトル
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0029 as tb1_J0029"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0039 as tb1_J0039"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0049 as tb1_J0049"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0059 as tb1_J0059"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0076 as tb1_J0076"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0079 as tb1_J0079"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0089 as tb1_J0089"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0096 as tb1_J0096"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0099 as tb1_J0099"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0109 as tb1_J0109"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0116 as tb1_J0116"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0119 as tb1_J0119"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0147 as tb1_J0147"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0163 as tb1_J0163"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0167 as tb1_J0167"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0169 as tb1_J0169"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0177 as tb1_J0177"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0181 as tb1_J0181"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0182 as tb1_J0182"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0193 as tb1_J0193"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0001 as tb1_J0001"

        ' Each Wareki column is GetWareki's text for a date with every space removed, embedded as
        ' a string literal. Its value is therefore fixed when the SQL is built, not read from the
        ' database.
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 step gﾈﾝﾄﾞ forward one to five years with DateAdd("yyyy", n);
        ' Wareki01 to Wareki05 below step back the same way.
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", +1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", +2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki2"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", +3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki3"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", +4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki4"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", +5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki5"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki03"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki04"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki05"
        Sql_Select_Set = Sql_Select_Set & ", hm1.TNM as hm1_TNM"
        Sql_Select_Set = Sql_Select_Set & ", hm1.HNM as hm1_HNM"
        Sql_Select_Set = Sql_Select_Set & ", tm1.TNM as tm1_TNM"
        ' Three-digit code: oldhcd when it is above 0, otherwise hcd, zero-padded by to_char with
        ' FM000. So oldhcd 7 gives 007, while an oldhcd of 0 or NULL falls back to hcd, giving 999
        ' for the rows read here.
        Sql_Select_Set = Sql_Select_Set & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' Era name and start date of the GENGO rows matched for gﾈﾝﾄﾞ (gm1), gﾈﾝｹﾞﾂ (gm2) and
        ' stuki (gm3).
        Sql_Select_Set = Sql_Select_Set & ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. Those codes take
        ' three months before gﾈﾝｹﾞﾂ and any other code takes two: with gﾈﾝｹﾞﾂ in month 6, HCD 150
        ' gives month 3 and HCD 300 gives month 4. IIf evaluates both DateAdd calls and returns
        ' Object, which is converted back to Date.
        stuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1) And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki goes into the SQL as a quoted string in the date format of the current culture.
        Sql_Select_Set = Sql_Select_Set & ",'" & stuki & "' as stuki"

        Sql_Select_Set = Sql_Select_Set & " from JISY093公 as tb1"
        ' Left joins keep the tb1 row even when no 保険者マスタ or 都道府県ﾏｽﾀ row matches; the name columns
        ' are then NULL.
        Sql_Select_Set = Sql_Select_Set & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql_Select_Set = Sql_Select_Set & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Each GENGO join picks rows whose SDATE to EDATE range contains the date written as
        ' yyyyMMdd text. A date covered by no row leaves that era's columns NULL, and a date
        ' covered by two rows repeats the tb1 row.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' NENDO is matched against CStr of gﾈﾝﾄﾞ, the date's text in the current culture. HCD is
        ' fixed at 999 whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds, so gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ only affects stuki.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' " &
                                          " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
                                          " and  tb1.HCD = 999"

        Sql_Select_Set = Sql_Select_Set & " ORDER BY tb1.hcd "

        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

    ''' <summary>
    ''' Written straight into the output inside a single-quoted literal. Both texts are
    ''' JavaScript-encoded, so a quote or line break in them cannot end it.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' The script text is written with Response.Write at the moment of the call, instead of
        ' going through ClientScript. It therefore lands ahead of the markup the page renders
        ' later.
        Dim msgtext As String

        msgtext = "<script language=javascript>"
        msgtext = msgtext & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msgtext = msgtext & "<" & "/script>"

        Response.Write(msgtext)

    End Sub
End Class
