' Turns one set of page parameters into a PDF of the J06001印.rdlc local report and streams it back
' as the response. Page_Load copies the session's Param_Struct into page fields, then calls
' Sql_Select_Set, which builds one SELECT from those fields. Page_Load runs that SELECT over an
' ODBC connection, binds the first result table to the report as DataSet1, renders it to PDF and
' writes the bytes before ending the response. Sql_Select_Set reads the fields Page_Load has
' already filled, so it must not be called before they are copied. A failure in the query or
' render is shown as a browser alert through JMsgBox, and Disconnect is called in the Finally
' block whatever the outcome.
Imports System.Web
Imports Microsoft.Reporting.WebForms

''' <summary>
''' Page whose Load handler does all of the work: there is no postback handling, and each request
''' recomputes the query and the PDF from the session values.
''' </summary>
Public Class J06001印
    Inherits System.Web.UI.Page
    Dim guserid As String
    ''' <summary>
    ''' Compared with tb1.TCD in the WHERE clause of Sql_Select_Set and written as a bare number, so
    ''' it must hold the same numeric code the table stores.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Compared with tb1.HCD when gikbn1 is 0. It also chooses how far pgdate1 is moved back from
    ''' gﾈﾝｹﾞﾂ: three months for 0, 1 to 299 and 999, two months otherwise.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Base date for pgdate1 (the stuki column) and for the gm2 era lookup, which uses it as
    ''' yyyyMMdd text.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Drives most of the query: it is matched against tb1.NENDO, it is the centre of the four
    ''' Wareki labels (two years before to one year after), and it selects the gm1 era row.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Private gmenu As String
    ''' <summary>
    ''' Chooses the HCD filter in the WHERE clause: 0 keeps only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and
    ''' 1 keeps every HCD whose 保険者マスタ row has SEL = 1. Any other value satisfies neither branch, so
    ''' the report gets no rows.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Dim gchkkey As String
    Private gupdchk(8) As String
    ''' <summary>
    ''' Supplies GetWareki, which Sql_Select_Set uses to build the four year labels that are
    ''' embedded as constant columns.
    ''' </summary>
    Private cm As New ClsCommon
    ''' <summary>
    ''' Starts as a new instance, is replaced by the session copy in Page_Load, and all later reads
    ''' take their values from it.
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs the whole request: check the session, copy the parameters, build the SQL, query, bind,
    ''' render to PDF and end the response. The SQL is built before the Try, so an exception raised
    ''' while building it is not handled by JMsgBox.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' With no Param in session the user is sent to the login page in timeout mode.
        ' Response.Redirect with one argument ends the response, so the code below runs only when
        ' a Param struct was found.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The cast fails if the session slot holds a different type. That cast sits outside
            ' the Try, so such an error is not shown through JMsgBox.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' The copies below feed Sql_Select_Set, which reads these fields rather than pm, so they
        ' must be assigned before that call.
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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'レポートのパスの取得
        Dim reppath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        ' Created before the Try so that the Finally block can reach it even when Connect throws.
        Dim OdbcDbIf1 As New OdbcDbIf
        ' Its initial contents are discarded once ExecuteSql3 returns, and only the set it returns
        ' is used.
        Dim Userds As New DataSet("DataSet1")
        ' For a local report, the data source name must match the dataset name declared inside the
        ' RDLC. If "DataSet1" is renamed on one side only, binding fails when the report is
        ' rendered.
        Dim objDs As New ReportDataSource
        Dim sSql As String

        'SQL文の設定
        sSql = Sql_Select_Set()

        ' The connect, query, bind and render steps share this Try, so a failure at any of them
        ' goes to the general Catch and then to Disconnect.
        Try

            '　データセットの作成
            OdbcDbIf1.Connect("kokuho", "kokuho", "<password>", -1)

            ' Only Tables(0) of the returned set is used below, so the SQL is expected to produce
            ' one result table.
            Userds = OdbcDbIf1.ExecuteSql3(sSql, -1)

            'レポートの設定
            ReportViewer1.Reset()
            ' The report file is looked up beside the physical application root returned by
            ' MapPath. Renaming or moving the .rdlc means changing this string.
            ReportViewer1.LocalReport.ReportPath = reppath & "J06001印.rdlc"

            ''レポートにデータ割り当て設定
            objDs.Name = "DataSet1"
            ' The DataTable column names are the aliases from Sql_Select_Set, such as tb1_J0011
            ' and gm10_WAREKI. Report fields bound to those names break if an alias changes.
            objDs.Value = Userds.Tables(0)

            ' Reset above clears earlier definitions and sources, so this Add leaves DataSet1 as
            ' the only source for this render.
            ReportViewer1.LocalReport.DataSources.Add(objDs)

            ' PDFにエクスポートする
            Dim Bytes As Byte()
            ' The "PDF" format is rendered with no device info, and the out values (MIME type,
            ' encoding, extension, streams, warnings) are passed as Nothing and ignored, because
            ' the content type is set by hand below.
            Bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' The content type must be set before the bytes are written so the browser treats the
            ' body as a PDF and not as HTML.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(Bytes)
            ' Response.End stops the request by raising ThreadAbortException. The empty Catch for
            ' that type keeps a successful download from being reported through JMsgBox as an
            ' error.
            Response.End()

            'リソースを開放する
            Userds.Dispose()
            objDs = Nothing

        Catch thread_ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Writes an alert script into the response. This happens only when the failure comes
            ' before Response.End, so the PDF bytes have not been sent.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, after the ThreadAbortException from Response.End, and after any
            ' other error, so the connection opened in the Try is released on each path.
            OdbcDbIf1.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the report query as one string. The table columns come from JISY07001 (tb1) and
    ''' JISY07002 (tb2). Lookups add names, status and era data, and constants computed here from
    ''' the page fields are embedded as quoted literals. Every value is concatenated into the text,
    ''' so the result depends on Page_Load having filled the fields first.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim rtn_select As String = ""
        ' Holds gﾈﾝｹﾞﾂ moved back two or three months. It is used twice: as the stuki text column
        ' and as the date for the gm3 era lookup.
        Dim pgdate1 As Date
        rtn_select = "select "
        ' Each column is aliased with its table prefix (tb1_, tb2_, gm10_ and so on) so that
        ' same-named columns from different tables stay distinct in the DataTable that the report
        ' reads.
        rtn_select = rtn_select + " tb1.J0011 as tb1_J0011"
        rtn_select = rtn_select + ",tb1.J1021 as tb1_J1021"
        rtn_select = rtn_select + ",tb1.J1031 as tb1_J1031"
        rtn_select = rtn_select + ",tb1.J1201 as tb1_J1201"
        rtn_select = rtn_select + ",tb1.J1202 as tb1_J1202"
        rtn_select = rtn_select + ",tb1.J1205 as tb1_J1205"
        rtn_select = rtn_select + ",tb1.J1211 as tb1_J1211"
        rtn_select = rtn_select + ",tb1.J1215 as tb1_J1215"
        rtn_select = rtn_select + ",tb1.NENDO as tb1_NENDO"
        rtn_select = rtn_select + ",tb1.TCD as tb1_TCD"
        rtn_select = rtn_select + ",tb1.HCD as tb1_HCD"
        rtn_select = rtn_select + ",tb1.J0012 as tb1_J0012"
        rtn_select = rtn_select + ",tb1.J0015 as tb1_J0015"
        rtn_select = rtn_select + ",tb1.J1207 as tb1_J1207"
        rtn_select = rtn_select + ",tb1.J2021 as tb1_J2021"
        rtn_select = rtn_select + ",tb1.J2031 as tb1_J2031"
        rtn_select = rtn_select + ",tb1.J2201 as tb1_J2201"
        rtn_select = rtn_select + ",tb1.J2202 as tb1_J2202"
        rtn_select = rtn_select + ",tb1.J2205 as tb1_J2205"
        rtn_select = rtn_select + ",tb1.J2211 as tb1_J2211"
        rtn_select = rtn_select + ",tb1.J2215 as tb1_J2215"
        rtn_select = rtn_select + ",tb1.J2207 as tb1_J2207"
        rtn_select = rtn_select + ",tb1.J1212 as tb1_J1212"
        rtn_select = rtn_select + ",tb1.J1217 as tb1_J1217"
        rtn_select = rtn_select + ",tb1.J2212 as tb1_J2212"
        rtn_select = rtn_select + ",tb1.J2217 as tb1_J2217"
        rtn_select = rtn_select + ",tb1.J0019 as tb1_J0019"
        rtn_select = rtn_select + ",tb1.J0022 as tb1_J0022"
        rtn_select = rtn_select + ",tb1.J1208 as tb1_J1208"
        rtn_select = rtn_select + ",tb1.J1218 as tb1_J1218"
        rtn_select = rtn_select + ",tb1.J2208 as tb1_J2208"
        rtn_select = rtn_select + ",tb1.J2218 as tb1_J2218"
        rtn_select = rtn_select + ",tb1.J1221 as tb1_J1221"
        rtn_select = rtn_select + ",tb1.J2221 as tb1_J2221"
        ' The tb1 series columns come in groups of fifteen numbered 01 to 15. The J1 groups come
        ' first and then the J2 groups, and a report field relies on each alias as spelled.
        rtn_select = rtn_select + ",tb1.J104001 as tb1_J104001"
        rtn_select = rtn_select + ",tb1.J104002 as tb1_J104002"
        rtn_select = rtn_select + ",tb1.J104003 as tb1_J104003"
        rtn_select = rtn_select + ",tb1.J104004 as tb1_J104004"
        rtn_select = rtn_select + ",tb1.J104005 as tb1_J104005"
        rtn_select = rtn_select + ",tb1.J104006 as tb1_J104006"
        rtn_select = rtn_select + ",tb1.J104007 as tb1_J104007"
        rtn_select = rtn_select + ",tb1.J104008 as tb1_J104008"
        rtn_select = rtn_select + ",tb1.J104009 as tb1_J104009"
        rtn_select = rtn_select + ",tb1.J104010 as tb1_J104010"
        rtn_select = rtn_select + ",tb1.J104011 as tb1_J104011"
        rtn_select = rtn_select + ",tb1.J104012 as tb1_J104012"
        rtn_select = rtn_select + ",tb1.J104013 as tb1_J104013"
        rtn_select = rtn_select + ",tb1.J104014 as tb1_J104014"
        rtn_select = rtn_select + ",tb1.J104015 as tb1_J104015"
        rtn_select = rtn_select + ",tb1.J104101 as tb1_J104101"
        rtn_select = rtn_select + ",tb1.J104102 as tb1_J104102"
        rtn_select = rtn_select + ",tb1.J104103 as tb1_J104103"
        rtn_select = rtn_select + ",tb1.J104104 as tb1_J104104"
        rtn_select = rtn_select + ",tb1.J104105 as tb1_J104105"
        rtn_select = rtn_select + ",tb1.J104106 as tb1_J104106"
        rtn_select = rtn_select + ",tb1.J104107 as tb1_J104107"
        rtn_select = rtn_select + ",tb1.J104108 as tb1_J104108"
        rtn_select = rtn_select + ",tb1.J104109 as tb1_J104109"
        rtn_select = rtn_select + ",tb1.J104110 as tb1_J104110"
        rtn_select = rtn_select + ",tb1.J104111 as tb1_J104111"
        rtn_select = rtn_select + ",tb1.J104112 as tb1_J104112"
        rtn_select = rtn_select + ",tb1.J104113 as tb1_J104113"
        rtn_select = rtn_select + ",tb1.J104114 as tb1_J104114"
        rtn_select = rtn_select + ",tb1.J104115 as tb1_J104115"
        rtn_select = rtn_select + ",tb1.J104201 as tb1_J104201"
        rtn_select = rtn_select + ",tb1.J104202 as tb1_J104202"
        rtn_select = rtn_select + ",tb1.J104203 as tb1_J104203"
        rtn_select = rtn_select + ",tb1.J104204 as tb1_J104204"
        rtn_select = rtn_select + ",tb1.J104205 as tb1_J104205"
        rtn_select = rtn_select + ",tb1.J104206 as tb1_J104206"
        rtn_select = rtn_select + ",tb1.J104207 as tb1_J104207"
        rtn_select = rtn_select + ",tb1.J104208 as tb1_J104208"
        rtn_select = rtn_select + ",tb1.J104209 as tb1_J104209"
        rtn_select = rtn_select + ",tb1.J104210 as tb1_J104210"
        rtn_select = rtn_select + ",tb1.J104211 as tb1_J104211"
        rtn_select = rtn_select + ",tb1.J104212 as tb1_J104212"
        rtn_select = rtn_select + ",tb1.J104213 as tb1_J104213"
        rtn_select = rtn_select + ",tb1.J104214 as tb1_J104214"
        rtn_select = rtn_select + ",tb1.J104215 as tb1_J104215"
        rtn_select = rtn_select + ",tb1.J104401 as tb1_J104401"
        rtn_select = rtn_select + ",tb1.J104402 as tb1_J104402"
        rtn_select = rtn_select + ",tb1.J104403 as tb1_J104403"
        rtn_select = rtn_select + ",tb1.J104404 as tb1_J104404"
        rtn_select = rtn_select + ",tb1.J104405 as tb1_J104405"
        rtn_select = rtn_select + ",tb1.J104406 as tb1_J104406"
        rtn_select = rtn_select + ",tb1.J104407 as tb1_J104407"
        rtn_select = rtn_select + ",tb1.J104408 as tb1_J104408"
        rtn_select = rtn_select + ",tb1.J104409 as tb1_J104409"
        rtn_select = rtn_select + ",tb1.J104410 as tb1_J104410"
        rtn_select = rtn_select + ",tb1.J104411 as tb1_J104411"
        rtn_select = rtn_select + ",tb1.J104412 as tb1_J104412"
        rtn_select = rtn_select + ",tb1.J104413 as tb1_J104413"
        rtn_select = rtn_select + ",tb1.J104414 as tb1_J104414"
        rtn_select = rtn_select + ",tb1.J104415 as tb1_J104415"
        rtn_select = rtn_select + ",tb1.J104501 as tb1_J104501"
        rtn_select = rtn_select + ",tb1.J104502 as tb1_J104502"
        rtn_select = rtn_select + ",tb1.J104503 as tb1_J104503"
        rtn_select = rtn_select + ",tb1.J104504 as tb1_J104504"
        rtn_select = rtn_select + ",tb1.J104505 as tb1_J104505"
        rtn_select = rtn_select + ",tb1.J104506 as tb1_J104506"
        rtn_select = rtn_select + ",tb1.J104507 as tb1_J104507"
        rtn_select = rtn_select + ",tb1.J104508 as tb1_J104508"
        rtn_select = rtn_select + ",tb1.J104509 as tb1_J104509"
        rtn_select = rtn_select + ",tb1.J104510 as tb1_J104510"
        rtn_select = rtn_select + ",tb1.J104511 as tb1_J104511"
        rtn_select = rtn_select + ",tb1.J104512 as tb1_J104512"
        rtn_select = rtn_select + ",tb1.J104513 as tb1_J104513"
        rtn_select = rtn_select + ",tb1.J104514 as tb1_J104514"
        rtn_select = rtn_select + ",tb1.J104515 as tb1_J104515"
        rtn_select = rtn_select + ",tb1.J104701 as tb1_J104701"
        rtn_select = rtn_select + ",tb1.J104702 as tb1_J104702"
        rtn_select = rtn_select + ",tb1.J104703 as tb1_J104703"
        rtn_select = rtn_select + ",tb1.J104704 as tb1_J104704"
        rtn_select = rtn_select + ",tb1.J104705 as tb1_J104705"
        rtn_select = rtn_select + ",tb1.J104706 as tb1_J104706"
        rtn_select = rtn_select + ",tb1.J104707 as tb1_J104707"
        rtn_select = rtn_select + ",tb1.J104708 as tb1_J104708"
        rtn_select = rtn_select + ",tb1.J104709 as tb1_J104709"
        rtn_select = rtn_select + ",tb1.J104710 as tb1_J104710"
        rtn_select = rtn_select + ",tb1.J104711 as tb1_J104711"
        rtn_select = rtn_select + ",tb1.J104712 as tb1_J104712"
        rtn_select = rtn_select + ",tb1.J104713 as tb1_J104713"
        rtn_select = rtn_select + ",tb1.J104714 as tb1_J104714"
        rtn_select = rtn_select + ",tb1.J104715 as tb1_J104715"
        rtn_select = rtn_select + ",tb1.J204001 as tb1_J204001"
        rtn_select = rtn_select + ",tb1.J204002 as tb1_J204002"
        rtn_select = rtn_select + ",tb1.J204003 as tb1_J204003"
        rtn_select = rtn_select + ",tb1.J204004 as tb1_J204004"
        rtn_select = rtn_select + ",tb1.J204005 as tb1_J204005"
        rtn_select = rtn_select + ",tb1.J204006 as tb1_J204006"
        rtn_select = rtn_select + ",tb1.J204007 as tb1_J204007"
        rtn_select = rtn_select + ",tb1.J204008 as tb1_J204008"
        rtn_select = rtn_select + ",tb1.J204009 as tb1_J204009"
        rtn_select = rtn_select + ",tb1.J204010 as tb1_J204010"
        rtn_select = rtn_select + ",tb1.J204011 as tb1_J204011"
        rtn_select = rtn_select + ",tb1.J204012 as tb1_J204012"
        rtn_select = rtn_select + ",tb1.J204013 as tb1_J204013"
        rtn_select = rtn_select + ",tb1.J204014 as tb1_J204014"
        rtn_select = rtn_select + ",tb1.J204015 as tb1_J204015"
        rtn_select = rtn_select + ",tb1.J204101 as tb1_J204101"
        rtn_select = rtn_select + ",tb1.J204102 as tb1_J204102"
        rtn_select = rtn_select + ",tb1.J204103 as tb1_J204103"
        rtn_select = rtn_select + ",tb1.J204104 as tb1_J204104"
        rtn_select = rtn_select + ",tb1.J204105 as tb1_J204105"
        rtn_select = rtn_select + ",tb1.J204106 as tb1_J204106"
        rtn_select = rtn_select + ",tb1.J204107 as tb1_J204107"
        rtn_select = rtn_select + ",tb1.J204108 as tb1_J204108"
        rtn_select = rtn_select + ",tb1.J204109 as tb1_J204109"
        rtn_select = rtn_select + ",tb1.J204110 as tb1_J204110"
        rtn_select = rtn_select + ",tb1.J204111 as tb1_J204111"
        rtn_select = rtn_select + ",tb1.J204112 as tb1_J204112"
        rtn_select = rtn_select + ",tb1.J204113 as tb1_J204113"
        rtn_select = rtn_select + ",tb1.J204114 as tb1_J204114"
        rtn_select = rtn_select + ",tb1.J204115 as tb1_J204115"
        rtn_select = rtn_select + ",tb1.J204201 as tb1_J204201"
        rtn_select = rtn_select + ",tb1.J204202 as tb1_J204202"
        rtn_select = rtn_select + ",tb1.J204203 as tb1_J204203"
        rtn_select = rtn_select + ",tb1.J204204 as tb1_J204204"
        rtn_select = rtn_select + ",tb1.J204205 as tb1_J204205"
        rtn_select = rtn_select + ",tb1.J204206 as tb1_J204206"
        rtn_select = rtn_select + ",tb1.J204207 as tb1_J204207"
        rtn_select = rtn_select + ",tb1.J204208 as tb1_J204208"
        rtn_select = rtn_select + ",tb1.J204209 as tb1_J204209"
        rtn_select = rtn_select + ",tb1.J204210 as tb1_J204210"
        rtn_select = rtn_select + ",tb1.J204211 as tb1_J204211"
        rtn_select = rtn_select + ",tb1.J204212 as tb1_J204212"
        rtn_select = rtn_select + ",tb1.J204213 as tb1_J204213"
        rtn_select = rtn_select + ",tb1.J204214 as tb1_J204214"
        rtn_select = rtn_select + ",tb1.J204215 as tb1_J204215"
        rtn_select = rtn_select + ",tb1.J204401 as tb1_J204401"
        rtn_select = rtn_select + ",tb1.J204402 as tb1_J204402"
        rtn_select = rtn_select + ",tb1.J204403 as tb1_J204403"
        rtn_select = rtn_select + ",tb1.J204404 as tb1_J204404"
        rtn_select = rtn_select + ",tb1.J204405 as tb1_J204405"
        rtn_select = rtn_select + ",tb1.J204406 as tb1_J204406"
        rtn_select = rtn_select + ",tb1.J204407 as tb1_J204407"
        rtn_select = rtn_select + ",tb1.J204408 as tb1_J204408"
        rtn_select = rtn_select + ",tb1.J204409 as tb1_J204409"
        rtn_select = rtn_select + ",tb1.J204410 as tb1_J204410"
        rtn_select = rtn_select + ",tb1.J204411 as tb1_J204411"
        rtn_select = rtn_select + ",tb1.J204412 as tb1_J204412"
        rtn_select = rtn_select + ",tb1.J204413 as tb1_J204413"
        rtn_select = rtn_select + ",tb1.J204414 as tb1_J204414"
        rtn_select = rtn_select + ",tb1.J204415 as tb1_J204415"
        rtn_select = rtn_select + ",tb1.J204501 as tb1_J204501"
        rtn_select = rtn_select + ",tb1.J204502 as tb1_J204502"
        rtn_select = rtn_select + ",tb1.J204503 as tb1_J204503"
        rtn_select = rtn_select + ",tb1.J204504 as tb1_J204504"
        rtn_select = rtn_select + ",tb1.J204505 as tb1_J204505"
        rtn_select = rtn_select + ",tb1.J204506 as tb1_J204506"
        rtn_select = rtn_select + ",tb1.J204507 as tb1_J204507"
        rtn_select = rtn_select + ",tb1.J204508 as tb1_J204508"
        rtn_select = rtn_select + ",tb1.J204509 as tb1_J204509"
        rtn_select = rtn_select + ",tb1.J204510 as tb1_J204510"
        rtn_select = rtn_select + ",tb1.J204511 as tb1_J204511"
        rtn_select = rtn_select + ",tb1.J204512 as tb1_J204512"
        rtn_select = rtn_select + ",tb1.J204513 as tb1_J204513"
        rtn_select = rtn_select + ",tb1.J204514 as tb1_J204514"
        rtn_select = rtn_select + ",tb1.J204515 as tb1_J204515"
        rtn_select = rtn_select + ",tb1.J204701 as tb1_J204701"
        rtn_select = rtn_select + ",tb1.J204702 as tb1_J204702"
        rtn_select = rtn_select + ",tb1.J204703 as tb1_J204703"
        rtn_select = rtn_select + ",tb1.J204704 as tb1_J204704"
        rtn_select = rtn_select + ",tb1.J204705 as tb1_J204705"
        rtn_select = rtn_select + ",tb1.J204706 as tb1_J204706"
        rtn_select = rtn_select + ",tb1.J204707 as tb1_J204707"
        rtn_select = rtn_select + ",tb1.J204708 as tb1_J204708"
        rtn_select = rtn_select + ",tb1.J204709 as tb1_J204709"
        rtn_select = rtn_select + ",tb1.J204710 as tb1_J204710"
        rtn_select = rtn_select + ",tb1.J204711 as tb1_J204711"
        rtn_select = rtn_select + ",tb1.J204712 as tb1_J204712"
        rtn_select = rtn_select + ",tb1.J204713 as tb1_J204713"
        rtn_select = rtn_select + ",tb1.J204714 as tb1_J204714"
        rtn_select = rtn_select + ",tb1.J204715 as tb1_J204715"
        rtn_select = rtn_select + ",tb1.J104801 as tb1_J104801"
        rtn_select = rtn_select + ",tb1.J104802 as tb1_J104802"
        rtn_select = rtn_select + ",tb1.J104803 as tb1_J104803"
        rtn_select = rtn_select + ",tb1.J104804 as tb1_J104804"
        rtn_select = rtn_select + ",tb1.J104805 as tb1_J104805"
        rtn_select = rtn_select + ",tb1.J104806 as tb1_J104806"
        rtn_select = rtn_select + ",tb1.J104807 as tb1_J104807"
        rtn_select = rtn_select + ",tb1.J104808 as tb1_J104808"
        rtn_select = rtn_select + ",tb1.J104809 as tb1_J104809"
        rtn_select = rtn_select + ",tb1.J104810 as tb1_J104810"
        rtn_select = rtn_select + ",tb1.J104811 as tb1_J104811"
        rtn_select = rtn_select + ",tb1.J104812 as tb1_J104812"
        rtn_select = rtn_select + ",tb1.J104813 as tb1_J104813"
        rtn_select = rtn_select + ",tb1.J104814 as tb1_J104814"
        rtn_select = rtn_select + ",tb1.J104815 as tb1_J104815"
        rtn_select = rtn_select + ",tb1.J204801 as tb1_J204801"
        rtn_select = rtn_select + ",tb1.J204802 as tb1_J204802"
        rtn_select = rtn_select + ",tb1.J204803 as tb1_J204803"
        rtn_select = rtn_select + ",tb1.J204804 as tb1_J204804"
        rtn_select = rtn_select + ",tb1.J204805 as tb1_J204805"
        rtn_select = rtn_select + ",tb1.J204806 as tb1_J204806"
        rtn_select = rtn_select + ",tb1.J204807 as tb1_J204807"
        rtn_select = rtn_select + ",tb1.J204808 as tb1_J204808"
        rtn_select = rtn_select + ",tb1.J204809 as tb1_J204809"
        rtn_select = rtn_select + ",tb1.J204810 as tb1_J204810"
        rtn_select = rtn_select + ",tb1.J204811 as tb1_J204811"
        rtn_select = rtn_select + ",tb1.J204812 as tb1_J204812"
        rtn_select = rtn_select + ",tb1.J204813 as tb1_J204813"
        rtn_select = rtn_select + ",tb1.J204814 as tb1_J204814"
        rtn_select = rtn_select + ",tb1.J204815 as tb1_J204815"
        ' tb2 adds the J3, J4 and J5 columns. Its series groups below run 01 to 09, not 01 to 15
        ' as in tb1.
        rtn_select = rtn_select + ",tb2.J3021 as tb2_J3021"
        rtn_select = rtn_select + ",tb2.J3031 as tb2_J3031"
        rtn_select = rtn_select + ",tb2.J3201 as tb2_J3201"
        rtn_select = rtn_select + ",tb2.J3202 as tb2_J3202"
        rtn_select = rtn_select + ",tb2.J3205 as tb2_J3205"
        rtn_select = rtn_select + ",tb2.J3211 as tb2_J3211"
        rtn_select = rtn_select + ",tb2.J3215 as tb2_J3215"
        rtn_select = rtn_select + ",tb2.J3207 as tb2_J3207"
        rtn_select = rtn_select + ",tb2.J4021 as tb2_J4021"
        rtn_select = rtn_select + ",tb2.J4031 as tb2_J4031"
        rtn_select = rtn_select + ",tb2.J4201 as tb2_J4201"
        rtn_select = rtn_select + ",tb2.J4202 as tb2_J4202"
        rtn_select = rtn_select + ",tb2.J4205 as tb2_J4205"
        rtn_select = rtn_select + ",tb2.J4211 as tb2_J4211"
        rtn_select = rtn_select + ",tb2.J4215 as tb2_J4215"
        rtn_select = rtn_select + ",tb2.J4207 as tb2_J4207"
        rtn_select = rtn_select + ",tb2.J5213 as tb2_J5213"
        rtn_select = rtn_select + ",tb2.J3212 as tb2_J3212"
        rtn_select = rtn_select + ",tb2.J3217 as tb2_J3217"
        rtn_select = rtn_select + ",tb2.J4212 as tb2_J4212"
        rtn_select = rtn_select + ",tb2.J4217 as tb2_J4217"
        rtn_select = rtn_select + ",tb2.J5212 as tb2_J5212"
        rtn_select = rtn_select + ",tb2.J5217 as tb2_J5217"
        rtn_select = rtn_select + ",tb2.J5211 as tb2_J5211"
        rtn_select = rtn_select + ",tb2.J5215 as tb2_J5215"
        rtn_select = rtn_select + ",tb2.J5218 as tb2_J5218"
        rtn_select = rtn_select + ",tb2.J1191 as tb2_J1191"
        rtn_select = rtn_select + ",tb2.J2191 as tb2_J2191"
        rtn_select = rtn_select + ",tb2.J3191 as tb2_J3191"
        rtn_select = rtn_select + ",tb2.J4191 as tb2_J4191"
        rtn_select = rtn_select + ",tb2.J5191 as tb2_J5191"
        rtn_select = rtn_select + ",tb2.J3208 as tb2_J3208"
        rtn_select = rtn_select + ",tb2.J3218 as tb2_J3218"
        rtn_select = rtn_select + ",tb2.J4208 as tb2_J4208"
        rtn_select = rtn_select + ",tb2.J4218 as tb2_J4218"
        rtn_select = rtn_select + ",tb2.J5219 as tb2_J5219"
        rtn_select = rtn_select + ",tb2.J5220 as tb2_J5220"
        rtn_select = rtn_select + ",tb2.J3221 as tb2_J3221"
        rtn_select = rtn_select + ",tb2.J4221 as tb2_J4221"
        ' Groups of nine per series prefix (J3040, J3041, J3042 and so on), followed later by the
        ' J4 groups and then the J3048 and J4048 groups.
        rtn_select = rtn_select + ",tb2.J304001 as tb2_J304001"
        rtn_select = rtn_select + ",tb2.J304002 as tb2_J304002"
        rtn_select = rtn_select + ",tb2.J304003 as tb2_J304003"
        rtn_select = rtn_select + ",tb2.J304004 as tb2_J304004"
        rtn_select = rtn_select + ",tb2.J304005 as tb2_J304005"
        rtn_select = rtn_select + ",tb2.J304006 as tb2_J304006"
        rtn_select = rtn_select + ",tb2.J304007 as tb2_J304007"
        rtn_select = rtn_select + ",tb2.J304008 as tb2_J304008"
        rtn_select = rtn_select + ",tb2.J304009 as tb2_J304009"
        rtn_select = rtn_select + ",tb2.J304101 as tb2_J304101"
        rtn_select = rtn_select + ",tb2.J304102 as tb2_J304102"
        rtn_select = rtn_select + ",tb2.J304103 as tb2_J304103"
        rtn_select = rtn_select + ",tb2.J304104 as tb2_J304104"
        rtn_select = rtn_select + ",tb2.J304105 as tb2_J304105"
        rtn_select = rtn_select + ",tb2.J304106 as tb2_J304106"
        rtn_select = rtn_select + ",tb2.J304107 as tb2_J304107"
        rtn_select = rtn_select + ",tb2.J304108 as tb2_J304108"
        rtn_select = rtn_select + ",tb2.J304109 as tb2_J304109"
        rtn_select = rtn_select + ",tb2.J304201 as tb2_J304201"
        rtn_select = rtn_select + ",tb2.J304202 as tb2_J304202"
        rtn_select = rtn_select + ",tb2.J304203 as tb2_J304203"
        rtn_select = rtn_select + ",tb2.J304204 as tb2_J304204"
        rtn_select = rtn_select + ",tb2.J304205 as tb2_J304205"
        rtn_select = rtn_select + ",tb2.J304206 as tb2_J304206"
        rtn_select = rtn_select + ",tb2.J304207 as tb2_J304207"
        rtn_select = rtn_select + ",tb2.J304208 as tb2_J304208"
        rtn_select = rtn_select + ",tb2.J304209 as tb2_J304209"
        rtn_select = rtn_select + ",tb2.J304401 as tb2_J304401"
        rtn_select = rtn_select + ",tb2.J304402 as tb2_J304402"
        rtn_select = rtn_select + ",tb2.J304403 as tb2_J304403"
        rtn_select = rtn_select + ",tb2.J304404 as tb2_J304404"
        rtn_select = rtn_select + ",tb2.J304405 as tb2_J304405"
        rtn_select = rtn_select + ",tb2.J304406 as tb2_J304406"
        rtn_select = rtn_select + ",tb2.J304407 as tb2_J304407"
        rtn_select = rtn_select + ",tb2.J304408 as tb2_J304408"
        rtn_select = rtn_select + ",tb2.J304409 as tb2_J304409"
        rtn_select = rtn_select + ",tb2.J304501 as tb2_J304501"
        rtn_select = rtn_select + ",tb2.J304502 as tb2_J304502"
        rtn_select = rtn_select + ",tb2.J304503 as tb2_J304503"
        rtn_select = rtn_select + ",tb2.J304504 as tb2_J304504"
        rtn_select = rtn_select + ",tb2.J304505 as tb2_J304505"
        rtn_select = rtn_select + ",tb2.J304506 as tb2_J304506"
        rtn_select = rtn_select + ",tb2.J304507 as tb2_J304507"
        rtn_select = rtn_select + ",tb2.J304508 as tb2_J304508"
        rtn_select = rtn_select + ",tb2.J304509 as tb2_J304509"
        rtn_select = rtn_select + ",tb2.J304701 as tb2_J304701"
        rtn_select = rtn_select + ",tb2.J304702 as tb2_J304702"
        rtn_select = rtn_select + ",tb2.J304703 as tb2_J304703"
        rtn_select = rtn_select + ",tb2.J304704 as tb2_J304704"
        rtn_select = rtn_select + ",tb2.J304705 as tb2_J304705"
        rtn_select = rtn_select + ",tb2.J304706 as tb2_J304706"
        rtn_select = rtn_select + ",tb2.J304707 as tb2_J304707"
        rtn_select = rtn_select + ",tb2.J304708 as tb2_J304708"
        rtn_select = rtn_select + ",tb2.J304709 as tb2_J304709"
        rtn_select = rtn_select + ",tb2.J404001 as tb2_J404001"
        rtn_select = rtn_select + ",tb2.J404002 as tb2_J404002"
        rtn_select = rtn_select + ",tb2.J404003 as tb2_J404003"
        rtn_select = rtn_select + ",tb2.J404004 as tb2_J404004"
        rtn_select = rtn_select + ",tb2.J404005 as tb2_J404005"
        rtn_select = rtn_select + ",tb2.J404006 as tb2_J404006"
        rtn_select = rtn_select + ",tb2.J404007 as tb2_J404007"
        rtn_select = rtn_select + ",tb2.J404008 as tb2_J404008"
        rtn_select = rtn_select + ",tb2.J404009 as tb2_J404009"
        rtn_select = rtn_select + ",tb2.J404101 as tb2_J404101"
        rtn_select = rtn_select + ",tb2.J404102 as tb2_J404102"
        rtn_select = rtn_select + ",tb2.J404103 as tb2_J404103"
        rtn_select = rtn_select + ",tb2.J404104 as tb2_J404104"
        rtn_select = rtn_select + ",tb2.J404105 as tb2_J404105"
        rtn_select = rtn_select + ",tb2.J404106 as tb2_J404106"
        rtn_select = rtn_select + ",tb2.J404107 as tb2_J404107"
        rtn_select = rtn_select + ",tb2.J404108 as tb2_J404108"
        rtn_select = rtn_select + ",tb2.J404109 as tb2_J404109"
        rtn_select = rtn_select + ",tb2.J404201 as tb2_J404201"
        rtn_select = rtn_select + ",tb2.J404202 as tb2_J404202"
        rtn_select = rtn_select + ",tb2.J404203 as tb2_J404203"
        rtn_select = rtn_select + ",tb2.J404204 as tb2_J404204"
        rtn_select = rtn_select + ",tb2.J404205 as tb2_J404205"
        rtn_select = rtn_select + ",tb2.J404206 as tb2_J404206"
        rtn_select = rtn_select + ",tb2.J404207 as tb2_J404207"
        rtn_select = rtn_select + ",tb2.J404208 as tb2_J404208"
        rtn_select = rtn_select + ",tb2.J404209 as tb2_J404209"
        rtn_select = rtn_select + ",tb2.J404401 as tb2_J404401"
        rtn_select = rtn_select + ",tb2.J404402 as tb2_J404402"
        rtn_select = rtn_select + ",tb2.J404403 as tb2_J404403"
        rtn_select = rtn_select + ",tb2.J404404 as tb2_J404404"
        rtn_select = rtn_select + ",tb2.J404405 as tb2_J404405"
        rtn_select = rtn_select + ",tb2.J404406 as tb2_J404406"
        rtn_select = rtn_select + ",tb2.J404407 as tb2_J404407"
        rtn_select = rtn_select + ",tb2.J404408 as tb2_J404408"
        rtn_select = rtn_select + ",tb2.J404409 as tb2_J404409"
        rtn_select = rtn_select + ",tb2.J404501 as tb2_J404501"
        rtn_select = rtn_select + ",tb2.J404502 as tb2_J404502"
        rtn_select = rtn_select + ",tb2.J404503 as tb2_J404503"
        rtn_select = rtn_select + ",tb2.J404504 as tb2_J404504"
        rtn_select = rtn_select + ",tb2.J404505 as tb2_J404505"
        rtn_select = rtn_select + ",tb2.J404506 as tb2_J404506"
        rtn_select = rtn_select + ",tb2.J404507 as tb2_J404507"
        rtn_select = rtn_select + ",tb2.J404508 as tb2_J404508"
        rtn_select = rtn_select + ",tb2.J404509 as tb2_J404509"
        rtn_select = rtn_select + ",tb2.J404701 as tb2_J404701"
        rtn_select = rtn_select + ",tb2.J404702 as tb2_J404702"
        rtn_select = rtn_select + ",tb2.J404703 as tb2_J404703"
        rtn_select = rtn_select + ",tb2.J404704 as tb2_J404704"
        rtn_select = rtn_select + ",tb2.J404705 as tb2_J404705"
        rtn_select = rtn_select + ",tb2.J404706 as tb2_J404706"
        rtn_select = rtn_select + ",tb2.J404707 as tb2_J404707"
        rtn_select = rtn_select + ",tb2.J404708 as tb2_J404708"
        rtn_select = rtn_select + ",tb2.J404709 as tb2_J404709"
        rtn_select = rtn_select + ",tb2.J304801 as tb2_J304801"
        rtn_select = rtn_select + ",tb2.J304802 as tb2_J304802"
        rtn_select = rtn_select + ",tb2.J304803 as tb2_J304803"
        rtn_select = rtn_select + ",tb2.J304804 as tb2_J304804"
        rtn_select = rtn_select + ",tb2.J304805 as tb2_J304805"
        rtn_select = rtn_select + ",tb2.J304806 as tb2_J304806"
        rtn_select = rtn_select + ",tb2.J304807 as tb2_J304807"
        rtn_select = rtn_select + ",tb2.J304808 as tb2_J304808"
        rtn_select = rtn_select + ",tb2.J304809 as tb2_J304809"
        rtn_select = rtn_select + ",tb2.J404801 as tb2_J404801"
        rtn_select = rtn_select + ",tb2.J404802 as tb2_J404802"
        rtn_select = rtn_select + ",tb2.J404803 as tb2_J404803"
        rtn_select = rtn_select + ",tb2.J404804 as tb2_J404804"
        rtn_select = rtn_select + ",tb2.J404805 as tb2_J404805"
        rtn_select = rtn_select + ",tb2.J404806 as tb2_J404806"
        rtn_select = rtn_select + ",tb2.J404807 as tb2_J404807"
        rtn_select = rtn_select + ",tb2.J404808 as tb2_J404808"
        rtn_select = rtn_select + ",tb2.J404809 as tb2_J404809"

        ' gm10 is the GENGO row whose SDATE to EDATE range contains tb1.J0012. It gives the era
        ' name, and the next line gives the year within the era plus month and day.
        rtn_select = rtn_select + ",gm10.GENGO as gm10_GENGO"
        ' Era year = calendar year of J0012 minus the first four digits of the era's SDATE, plus
        ' 1. For example, J0012 of 2021-04-01 with SDATE '20190501' gives 2021 - 2019 + 1 = 3, and
        ' the expression yields 3年4月1日, because FM removes padding. If J0012 is null or no era row
        ' matches, the left join leaves gm10 null and this column is null.
        rtn_select = rtn_select + ",to_char(to_number(to_char(tb1.J0012,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0012,'FMMM月FMDD日') as gm10_WAREKI"
        rtn_select = rtn_select + ",gm11.GENGO as gm11_GENGO"
        ' The same era-year calculation as gm10_WAREKI, applied to tb1.J0019 through the gm11 era
        ' row.
        rtn_select = rtn_select + ",to_char(to_number(to_char(tb1.J0019,'YYYY'),'9999') - to_number(substr(gm11.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0019,'FMMM月FMDD日') as gm11_WAREKI"

        ' Four era-year labels for the years around gﾈﾝﾄﾞ, computed in .NET by GetWareki with
        ' spaces removed and embedded as quoted literals, so every row carries the same four
        ' values. If gﾈﾝﾄﾞ falls in year Y, Wareki02 describes Y-2, Wareki01 Y-1, Wareki Y and
        ' Wareki1 Y+1.
        rtn_select = rtn_select + ",'" & cm.GetWareki(DateAdd(DateInterval.Year, -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        rtn_select = rtn_select + ",'" & cm.GetWareki(DateAdd(DateInterval.Year, -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        rtn_select = rtn_select + ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        rtn_select = rtn_select + ",'" & cm.GetWareki(DateAdd(DateInterval.Year, 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        ' The names come from left-joined masters, so a tb1 row with no 保険者マスタ or 都道府県ﾏｽﾀ match
        ' still appears, with these columns null.
        rtn_select = rtn_select + ", hm1.TNM as hm1_TNM"
        rtn_select = rtn_select + ", hm1.HNM as hm1_HNM"
        rtn_select = rtn_select + ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive and hcd otherwise, zero-padded to three digits. For
        ' example, oldhcd 0 and hcd 7 give "007", and oldhcd 12 gives "012". A null oldhcd fails
        ' the > 0 test, so hcd is used.
        rtn_select = rtn_select + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' The status columns come from the jm1 derived table. A tb1 row with no matching status
        ' row keeps these three columns null.
        rtn_select = rtn_select + ", jm1.印刷F as jm1_印刷F"
        rtn_select = rtn_select + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as HH24:MI:SS text, so the report receives a string and not a
        ' time value.
        rtn_select = rtn_select + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the era rows containing gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and pgdate1. They do not
        ' depend on tb1, so they hold the same values on every row.
        rtn_select = rtn_select + ", gm1.GENGO as gm1_GENGO"
        rtn_select = rtn_select + ", gm1.SDATE as gm1_SDATE"
        rtn_select = rtn_select + ", gm2.GENGO as gm2_GENGO"
        rtn_select = rtn_select + ", gm2.SDATE as gm2_SDATE"
        rtn_select = rtn_select + ", gm3.GENGO as gm3_GENGO"
        rtn_select = rtn_select + ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or in VB, so the three-month case is (1 <= H <= 299) Or H = 0 Or
        ' H = 999. With gﾈﾝｹﾞﾂ of 2024-06-01, H = 5 gives 2024-03-01, and H = 300 gives
        ' 2024-04-01. DateAdd moves a day that is past the end of the target month back to that
        ' month's last day, so May 31 minus three months becomes the end of February.
        pgdate1 = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd(DateInterval.Month, -3, gﾈﾝｹﾞﾂ), DateAdd(DateInterval.Month, -2, gﾈﾝｹﾞﾂ))
        ' pgdate1 is joined in with & and so is converted with the default Date-to-String
        ' conversion. stuki therefore reaches the report as text in that format, unlike the
        ' yyyyMMdd text used for the gm3 join.
        rtn_select = rtn_select + ",'" & pgdate1 & "' as stuki"
        rtn_select = rtn_select + " from JISY07001 as tb1"
        ' Inner join on all four keys: only years, prefectures, insurers and DIV values present in
        ' both JISY07001 and JISY07002 produce rows.
        rtn_select = rtn_select + " inner join JISY07002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        rtn_select = rtn_select + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        rtn_select = rtn_select + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column makes jm1 a set of distinct status rows. The join
        ' takes only rows with DIV 'J', whatever the value of tb1.DIV. If a key has more than one
        ' distinct combination of flag, date and time, the matching tb1 row appears once for each.
        rtn_select = rtn_select + " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' SDATE and EDATE are compared as yyyyMMdd text, which orders the same way as the dates
        ' because the width is fixed. There is no tb1 condition, so one matching era row gives one
        ' value per row, no match gives nulls, and overlapping era ranges would repeat each row.
        rtn_select = rtn_select + " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        rtn_select = rtn_select + " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        rtn_select = rtn_select + " left join GENGO as gm3 on gm3.SDATE <= '" + pgdate1.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + pgdate1.ToString("yyyyMMdd") + "'"
        ' The per-row era lookups use Oracle-style to_char on the tb1 date so that they match the
        ' same text form as the constant lookups above.
        rtn_select = rtn_select + " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0012, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0012, 'YYYYMMDD')"
        rtn_select = rtn_select + " left join GENGO As gm11 On gm11.SDATE <= to_char(tb1.J0019, 'YYYYMMDD') AND gm11.EDATE >= to_char(tb1.J0019, 'YYYYMMDD')"

        ' NENDO is compared with gﾈﾝﾄﾞ converted by default Date-to-String conversion, so the
        ' stored NENDO text has to match that format. The HCD test has two branches chosen by
        ' gikbn1. When gikbn1 is 1, the SEL subquery must return at most one row per TCD and HCD.
        ' In either branch, tb1.HCD must fall between 1 and 299 and DIV must be 0. For example,
        ' gikbn1 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 350 passes the first test but fails the range, so the
        ' table comes back empty.
        rtn_select = rtn_select + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                                              " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                                              " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                                              " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & _
                                              " and   " & gikbn1.ToString & "= 1)) " & _
                                              " and  tb1.HCD between 001 and 299" & _
                                              " and  tb1.DIV = 00"

        ' Rows are sorted by the stored tb1.hcd, not by the display code hm1_hcd, so rows that
        ' show an oldhcd keep their position by the current code.
        rtn_select = rtn_select & " order by tb1.hcd"
        rtn_select = rtn_select & ";"

        Return rtn_select
    End Function
    ''' <summary>
    ''' Reports a failure by writing an inline alert script into the response. The first argument is
    ''' used as a heading line and the second as the detail.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strScript As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks so that the message
        ' text cannot end the single-quoted literal early. The "\n" is a literal backslash-n in
        ' VB, which JavaScript reads as a newline between the two parts.
        strScript += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript += "</script>"

        ' Text written during Page_Load goes into the response ahead of the page's own markup, so
        ' the alert runs as the browser starts reading the page.
        Response.Write(strScript)
    End Sub
End Class
