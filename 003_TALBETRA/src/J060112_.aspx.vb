' Produces a PDF report for one request. Page_Load copies the selection values from the session's
' ClsCommon.Param_Struct into page fields, then asks Sql_Select_Set for a single SELECT statement
' built from those fields. That statement joins JISY07011 to JISY07012, to master and status
' tables and to GENGO, and adds computed literal columns such as era labels and a start month.
' Page_Load runs it over ODBC, gives the first result table to the local rdlc report as DataSet1,
' renders it to PDF and writes the bytes straight into the response. Failures other than the
' thread abort caused by ending the response become a browser alert through JMsgBox, and
' Disconnect is called on every path once the Try is entered.
Imports Microsoft
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System

Partial Public Class J060112印
    Inherits System.Web.UI.Page

    Dim guserid As String

    ''' <summary>
    ''' These fields mirror the same-named members of the session parameter structure and are filled
    ''' at the start of every Page_Load; Sql_Select_Set reads them, so it gives correct SQL only
    ''' after that copy has run.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Helper whose GetWarekiR supplies the era label strings embedded as literal columns in the
    ''' query.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Stays Nothing until Page_Load reads Session("Param").
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = Nothing

    ''' <summary>
    ''' Runs the whole export on every load, postbacks included, since nothing checks IsPostBack:
    ''' session check, parameter copy, query build, query run, report render and PDF write, in that
    ''' order.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' Redirect with only a URL ends the response by raising ThreadAbortException, so the
            ' lines below never run against a missing parameter structure.
            Response.Redirect(url:="../KLKYO/login.aspx?mode=timeout")
        Else
            ' CType throws InvalidCastException if the session holds anything other than a
            ' Param_Struct; this happens outside the Try, so no alert is shown for it.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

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

        ' Fixed-width key of year, year-month, two-digit gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, three-digit gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' and two-digit gdiv; for example 2020-04-01, 2020-06-01, 13, 5 and 6 give "2020" &
        ' "202006" & "13" & "005" & "06" = "20202020061300506".
        gchkkey = CType(gﾈﾝﾄﾞ, Date).ToString("yyyy") & CType(gﾈﾝｹﾞﾂ, Date).ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim path_applicationRoot As String
        path_applicationRoot = Me.Request.ApplicationPath

        ' Physical folder of the application root with a trailing separator; the rdlc file name is
        ' appended to it below.
        Dim path As String = HttpContext.Current.Server.MapPath(path_applicationRoot & "/")

        ' Created before the Try so the Finally block can call Disconnect on it whatever happens
        ' inside.
        Dim dbif As OdbcDbIf = New OdbcDbIf()

        Dim ds As New System.Data.DataSet("DataSet1")
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource

        'SQL文の設定　メニューにより変更ポイント
        Dim strSql As String

        ' The SQL text is built outside the Try, so an exception while building it leaves
        ' Page_Load directly, without the alert and before any connection is opened.
        strSql = Sql_Select_Set()

        Try

            ' Opens the ODBC connection; the Finally block closes it whether the query or the
            ' rendering succeeds or fails.
            dbif.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Only the first table of the returned DataSet is passed to the report; its rows come
            ' ordered by tb1.hcd.
            ds = dbif.ExecuteSql3(strSql, -1)

            ' Reset clears any report definition and data sources already on the control, so after
            ' the Add below the report has exactly one data source.
            ReportViewer1.Reset()

            ' The rdlc file is expected in the application root folder under this exact name.
            ReportViewer1.LocalReport.ReportPath = path & "J060112印.rdlc"

            ' LocalReport matches data sources by name, so this name has to equal the dataset name
            ' declared inside the rdlc file.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' Renders the report to a byte array.
            Dim renderedBytes As Byte()
            ' PDF rendering with null device info; the MIME type, encoding, extension, stream and
            ' warning outputs are not kept, and the whole document is built in memory before it is
            ' written.
            renderedBytes = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' Sends the byte array to the browser.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(renderedBytes)
            ' End stops the page after the PDF bytes so no page markup follows them; it raises
            ' ThreadAbortException, which the empty handler below absorbs so that it never reaches
            ' the alert handler.
            Response.End()

            ds.Dispose()
            rds = Nothing
        Catch thex As System.Threading.ThreadAbortException

        Catch ex As Exception
            ' Any other failure, such as connecting, the SQL or rendering, is written into the
            ' response as an alert naming this method in place of the PDF.
            Call JMsgBox("Page_Load", ex.Message)

        Finally
            ' Runs after success, after failure and after the thread abort from Response.End
            ' alike.
            Call dbif.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the single SELECT text that Page_Load runs. Every value from the page fields is
    ''' concatenated directly into the text, so the string form of each value decides what the
    ''' database compares against.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSql As String = ""
        strSql = "select "
        ' Each tb1 column is aliased with a tb1_ prefix and each tb2 column with tb2_, which keeps
        ' names unique across the two joined tables; the aliases become the column names of
        ' ds.Tables(0) that the report reads, so renaming one changes what the report receives.
        strSql += " tb1.J1021 as tb1_J1021"
        strSql += ",tb1.J1031 as tb1_J1031"
        strSql += ",tb1.J1201 as tb1_J1201"
        strSql += ",tb1.J1211 as tb1_J1211"

        strSql += ",tb1.NENDO as tb1_NENDO"
        strSql += ",tb1.TCD as tb1_TCD"
        strSql += ",tb1.HCD as tb1_HCD"

        strSql += ",tb1.J2021 as tb1_J2021"
        strSql += ",tb1.J2031 as tb1_J2031"
        strSql += ",tb1.J2201 as tb1_J2201"
        strSql += ",tb1.J2211 as tb1_J2211"

        strSql += ",tb1.J1205 as tb1_J1205"
        strSql += ",tb1.J1215 as tb1_J1215"
        strSql += ",tb1.J1505 as tb1_J1505"
        strSql += ",tb1.J1515 as tb1_J1515"
        strSql += ",tb1.J1321 as tb1_J1321"
        strSql += ",tb1.J1331 as tb1_J1331"
        strSql += ",tb1.J1501 as tb1_J1501"
        strSql += ",tb1.J1511 as tb1_J1511"

        strSql += ",tb1.J2205 as tb1_J2205"
        strSql += ",tb1.J2215 as tb1_J2215"
        strSql += ",tb1.J2511 as tb1_J2511"
        strSql += ",tb1.J2515 as tb1_J2515"
        strSql += ",tb1.J2321 as tb1_J2321"
        strSql += ",tb1.J2331 as tb1_J2331"
        strSql += ",tb1.J2501 as tb1_J2501"
        strSql += ",tb1.J2505 as tb1_J2505"

        strSql += ",tb1.J1621 as tb1_J1621"
        strSql += ",tb1.J1631 as tb1_J1631"
        strSql += ",tb1.J1801 as tb1_J1801"
        strSql += ",tb1.J1805 as tb1_J1805"
        strSql += ",tb1.J1811 as tb1_J1811"
        strSql += ",tb1.J1815 as tb1_J1815"

        strSql += ",tb1.J2621 as tb1_J2621"
        strSql += ",tb1.J2631 as tb1_J2631"
        strSql += ",tb1.J2801 as tb1_J2801"
        strSql += ",tb1.J2805 as tb1_J2805"
        strSql += ",tb1.J2811 as tb1_J2811"
        strSql += ",tb1.J2815 as tb1_J2815"

        ' The J1040, J1041, J1044 and J1045 groups of tb1 and their J2 and later counterparts list
        ' suffixes 01 to 09, while the matching tb2 groups further down list only 01 to 07.
        strSql += ",tb1.J104001 as tb1_J104001"
        strSql += ",tb1.J104002 as tb1_J104002"
        strSql += ",tb1.J104003 as tb1_J104003"
        strSql += ",tb1.J104004 as tb1_J104004"
        strSql += ",tb1.J104005 as tb1_J104005"
        strSql += ",tb1.J104006 as tb1_J104006"
        strSql += ",tb1.J104007 as tb1_J104007"
        strSql += ",tb1.J104008 as tb1_J104008"
        strSql += ",tb1.J104009 as tb1_J104009"

        strSql += ",tb1.J104101 as tb1_J104101"
        strSql += ",tb1.J104102 as tb1_J104102"
        strSql += ",tb1.J104103 as tb1_J104103"
        strSql += ",tb1.J104104 as tb1_J104104"
        strSql += ",tb1.J104105 as tb1_J104105"
        strSql += ",tb1.J104106 as tb1_J104106"
        strSql += ",tb1.J104107 as tb1_J104107"
        strSql += ",tb1.J104108 as tb1_J104108"
        strSql += ",tb1.J104109 as tb1_J104109"

        strSql += ",tb1.J104401 as tb1_J104401"
        strSql += ",tb1.J104402 as tb1_J104402"
        strSql += ",tb1.J104403 as tb1_J104403"
        strSql += ",tb1.J104404 as tb1_J104404"
        strSql += ",tb1.J104405 as tb1_J104405"
        strSql += ",tb1.J104406 as tb1_J104406"
        strSql += ",tb1.J104407 as tb1_J104407"
        strSql += ",tb1.J104408 as tb1_J104408"
        strSql += ",tb1.J104409 as tb1_J104409"

        strSql += ",tb1.J104501 as tb1_J104501"
        strSql += ",tb1.J104502 as tb1_J104502"
        strSql += ",tb1.J104503 as tb1_J104503"
        strSql += ",tb1.J104504 as tb1_J104504"
        strSql += ",tb1.J104505 as tb1_J104505"
        strSql += ",tb1.J104506 as tb1_J104506"
        strSql += ",tb1.J104507 as tb1_J104507"
        strSql += ",tb1.J104508 as tb1_J104508"
        strSql += ",tb1.J104509 as tb1_J104509"

        strSql += ",tb1.J204001 as tb1_J204001"
        strSql += ",tb1.J204002 as tb1_J204002"
        strSql += ",tb1.J204003 as tb1_J204003"
        strSql += ",tb1.J204004 as tb1_J204004"
        strSql += ",tb1.J204005 as tb1_J204005"
        strSql += ",tb1.J204006 as tb1_J204006"
        strSql += ",tb1.J204007 as tb1_J204007"
        strSql += ",tb1.J204008 as tb1_J204008"
        strSql += ",tb1.J204009 as tb1_J204009"

        strSql += ",tb1.J204101 as tb1_J204101"
        strSql += ",tb1.J204102 as tb1_J204102"
        strSql += ",tb1.J204103 as tb1_J204103"
        strSql += ",tb1.J204104 as tb1_J204104"
        strSql += ",tb1.J204105 as tb1_J204105"
        strSql += ",tb1.J204106 as tb1_J204106"
        strSql += ",tb1.J204107 as tb1_J204107"
        strSql += ",tb1.J204108 as tb1_J204108"
        strSql += ",tb1.J204109 as tb1_J204109"

        strSql += ",tb1.J204401 as tb1_J204401"
        strSql += ",tb1.J204402 as tb1_J204402"
        strSql += ",tb1.J204403 as tb1_J204403"
        strSql += ",tb1.J204404 as tb1_J204404"
        strSql += ",tb1.J204405 as tb1_J204405"
        strSql += ",tb1.J204406 as tb1_J204406"
        strSql += ",tb1.J204407 as tb1_J204407"
        strSql += ",tb1.J204408 as tb1_J204408"
        strSql += ",tb1.J204409 as tb1_J204409"

        strSql += ",tb1.J134101 as tb1_J134101"
        strSql += ",tb1.J134102 as tb1_J134102"
        strSql += ",tb1.J134103 as tb1_J134103"
        strSql += ",tb1.J134104 as tb1_J134104"
        strSql += ",tb1.J134105 as tb1_J134105"
        strSql += ",tb1.J134106 as tb1_J134106"
        strSql += ",tb1.J134107 as tb1_J134107"
        strSql += ",tb1.J134108 as tb1_J134108"
        strSql += ",tb1.J134109 as tb1_J134109"

        strSql += ",tb1.J134501 as tb1_J134501"
        strSql += ",tb1.J134502 as tb1_J134502"
        strSql += ",tb1.J134503 as tb1_J134503"
        strSql += ",tb1.J134504 as tb1_J134504"
        strSql += ",tb1.J134505 as tb1_J134505"
        strSql += ",tb1.J134506 as tb1_J134506"
        strSql += ",tb1.J134507 as tb1_J134507"
        strSql += ",tb1.J134508 as tb1_J134508"
        strSql += ",tb1.J134509 as tb1_J134509"


        strSql += ",tb1.J204501 as tb1_J204501"
        strSql += ",tb1.J204502 as tb1_J204502"
        strSql += ",tb1.J204503 as tb1_J204503"
        strSql += ",tb1.J204504 as tb1_J204504"
        strSql += ",tb1.J204505 as tb1_J204505"
        strSql += ",tb1.J204506 as tb1_J204506"
        strSql += ",tb1.J204507 as tb1_J204507"
        strSql += ",tb1.J204508 as tb1_J204508"
        strSql += ",tb1.J204509 as tb1_J204509"

        strSql += ",tb1.J234101 as tb1_J234101"
        strSql += ",tb1.J234102 as tb1_J234102"
        strSql += ",tb1.J234103 as tb1_J234103"
        strSql += ",tb1.J234104 as tb1_J234104"
        strSql += ",tb1.J234105 as tb1_J234105"
        strSql += ",tb1.J234106 as tb1_J234106"
        strSql += ",tb1.J234107 as tb1_J234107"
        strSql += ",tb1.J234108 as tb1_J234108"
        strSql += ",tb1.J234109 as tb1_J234109"

        strSql += ",tb1.J234501 as tb1_J234501"
        strSql += ",tb1.J234502 as tb1_J234502"
        strSql += ",tb1.J234503 as tb1_J234503"
        strSql += ",tb1.J234504 as tb1_J234504"
        strSql += ",tb1.J234505 as tb1_J234505"
        strSql += ",tb1.J234506 as tb1_J234506"
        strSql += ",tb1.J234507 as tb1_J234507"
        strSql += ",tb1.J234508 as tb1_J234508"
        strSql += ",tb1.J234509 as tb1_J234509"

        strSql += ",tb1.J164101 as tb1_J164101"
        strSql += ",tb1.J164102 as tb1_J164102"
        strSql += ",tb1.J164103 as tb1_J164103"
        strSql += ",tb1.J164104 as tb1_J164104"
        strSql += ",tb1.J164105 as tb1_J164105"
        strSql += ",tb1.J164106 as tb1_J164106"
        strSql += ",tb1.J164107 as tb1_J164107"
        strSql += ",tb1.J164108 as tb1_J164108"
        strSql += ",tb1.J164109 as tb1_J164109"


        strSql += ",tb1.J164501 as tb1_J164501"
        strSql += ",tb1.J164502 as tb1_J164502"
        strSql += ",tb1.J164503 as tb1_J164503"
        strSql += ",tb1.J164504 as tb1_J164504"
        strSql += ",tb1.J164505 as tb1_J164505"
        strSql += ",tb1.J164506 as tb1_J164506"
        strSql += ",tb1.J164507 as tb1_J164507"
        strSql += ",tb1.J164508 as tb1_J164508"
        strSql += ",tb1.J164509 as tb1_J164509"

        strSql += ",tb1.J264101 as tb1_J264101"
        strSql += ",tb1.J264102 as tb1_J264102"
        strSql += ",tb1.J264103 as tb1_J264103"
        strSql += ",tb1.J264104 as tb1_J264104"
        strSql += ",tb1.J264105 as tb1_J264105"
        strSql += ",tb1.J264106 as tb1_J264106"
        strSql += ",tb1.J264107 as tb1_J264107"
        strSql += ",tb1.J264108 as tb1_J264108"
        strSql += ",tb1.J264109 as tb1_J264109"


        strSql += ",tb1.J264501 as tb1_J264501"
        strSql += ",tb1.J264502 as tb1_J264502"
        strSql += ",tb1.J264503 as tb1_J264503"
        strSql += ",tb1.J264504 as tb1_J264504"
        strSql += ",tb1.J264505 as tb1_J264505"
        strSql += ",tb1.J264506 as tb1_J264506"
        strSql += ",tb1.J264507 as tb1_J264507"
        strSql += ",tb1.J264508 as tb1_J264508"
        strSql += ",tb1.J264509 as tb1_J264509"

        ' From here the columns come from JISY07012, the inner-joined second table.
        strSql += ",tb2.J3021 as tb2_J3021"
        strSql += ",tb2.J3031 as tb2_J3031"
        strSql += ",tb2.J3201 as tb2_J3201"
        strSql += ",tb2.J1191 as tb2_J1191"
        strSql += ",tb2.J2191 as tb2_J2191"
        strSql += ",tb2.J3191 as tb2_J3191"
        strSql += ",tb2.J4191 as tb2_J4191"
        strSql += ",tb2.J5191 as tb2_J5191"

        strSql += ",tb2.J3331 as tb2_J3331"
        strSql += ",tb2.J3321 as tb2_J3321"
        strSql += ",tb2.J3205 as tb2_J3205"
        strSql += ",tb2.J3501 as tb2_J3501"
        strSql += ",tb2.J3505 as tb2_J3505"
        strSql += ",tb2.J3211 as tb2_J3211"
        strSql += ",tb2.J3215 as tb2_J3215"
        strSql += ",tb2.J3511 as tb2_J3511"
        strSql += ",tb2.J3515 as tb2_J3515"

        strSql += ",tb2.J4021 as tb2_J4021"
        strSql += ",tb2.J4321 as tb2_J4321"
        strSql += ",tb2.J4031 as tb2_J4031"
        strSql += ",tb2.J4331 as tb2_J4331"
        strSql += ",tb2.J4201 as tb2_J4201"
        strSql += ",tb2.J4205 as tb2_J4205"
        strSql += ",tb2.J4501 as tb2_J4501"
        strSql += ",tb2.J4505 as tb2_J4505"
        strSql += ",tb2.J4211 as tb2_J4211"
        strSql += ",tb2.J4215 as tb2_J4215"
        strSql += ",tb2.J4511 as tb2_J4511"
        strSql += ",tb2.J4515 as tb2_J4515"

        strSql += ",tb2.J5211 as tb2_J5211"
        strSql += ",tb2.J5215 as tb2_J5215"
        strSql += ",tb2.J5515 as tb2_J5515"
        strSql += ",tb2.J5511 as tb2_J5511"

        strSql += ",tb2.J1491 as tb2_J1491"
        strSql += ",tb2.J2491 as tb2_J2491"
        strSql += ",tb2.J3491 as tb2_J3491"
        strSql += ",tb2.J4491 as tb2_J4491"
        strSql += ",tb2.J5491 as tb2_J5491"

        strSql += ",tb2.J3621 as tb2_J3621"
        strSql += ",tb2.J3631 as tb2_J3631"
        strSql += ",tb2.J3801 as tb2_J3801"
        strSql += ",tb2.J3805 as tb2_J3805"
        strSql += ",tb2.J3811 as tb2_J3811"
        strSql += ",tb2.J3815 as tb2_J3815"

        strSql += ",tb2.J4621 as tb2_J4621"
        strSql += ",tb2.J4631 as tb2_J4631"
        strSql += ",tb2.J4801 as tb2_J4801"
        strSql += ",tb2.J4805 as tb2_J4805"
        strSql += ",tb2.J4811 as tb2_J4811"
        strSql += ",tb2.J4815 as tb2_J4815"

        strSql += ",tb2.J5811 as tb2_J5811"
        strSql += ",tb2.J5815 as tb2_J5815"

        strSql += ",tb2.J1791 as tb2_J1791"
        strSql += ",tb2.J2791 as tb2_J2791"
        strSql += ",tb2.J3791 as tb2_J3791"
        strSql += ",tb2.J4791 as tb2_J4791"
        strSql += ",tb2.J5791 as tb2_J5791"

        strSql += ",tb2.J304001 as tb2_J304001"
        strSql += ",tb2.J304002 as tb2_J304002"
        strSql += ",tb2.J304003 as tb2_J304003"
        strSql += ",tb2.J304004 as tb2_J304004"
        strSql += ",tb2.J304005 as tb2_J304005"
        strSql += ",tb2.J304006 as tb2_J304006"
        strSql += ",tb2.J304007 as tb2_J304007"

        strSql += ",tb2.J304101 as tb2_J304101"
        strSql += ",tb2.J304102 as tb2_J304102"
        strSql += ",tb2.J304103 as tb2_J304103"
        strSql += ",tb2.J304104 as tb2_J304104"
        strSql += ",tb2.J304105 as tb2_J304105"
        strSql += ",tb2.J304106 as tb2_J304106"
        strSql += ",tb2.J304107 as tb2_J304107"

        strSql += ",tb2.J304401 as tb2_J304401"
        strSql += ",tb2.J304402 as tb2_J304402"
        strSql += ",tb2.J304403 as tb2_J304403"
        strSql += ",tb2.J304404 as tb2_J304404"
        strSql += ",tb2.J304405 as tb2_J304405"
        strSql += ",tb2.J304406 as tb2_J304406"
        strSql += ",tb2.J304407 as tb2_J304407"

        strSql += ",tb2.J404001 as tb2_J404001"
        strSql += ",tb2.J404002 as tb2_J404002"
        strSql += ",tb2.J404003 as tb2_J404003"
        strSql += ",tb2.J404004 as tb2_J404004"
        strSql += ",tb2.J404005 as tb2_J404005"
        strSql += ",tb2.J404006 as tb2_J404006"
        strSql += ",tb2.J404007 as tb2_J404007"

        strSql += ",tb2.J404401 as tb2_J404401"
        strSql += ",tb2.J404402 as tb2_J404402"
        strSql += ",tb2.J404403 as tb2_J404403"
        strSql += ",tb2.J404404 as tb2_J404404"
        strSql += ",tb2.J404405 as tb2_J404405"
        strSql += ",tb2.J404406 as tb2_J404406"
        strSql += ",tb2.J404407 as tb2_J404407"

        strSql += ",tb2.J304501 as tb2_J304501"
        strSql += ",tb2.J304502 as tb2_J304502"
        strSql += ",tb2.J304503 as tb2_J304503"
        strSql += ",tb2.J304504 as tb2_J304504"
        strSql += ",tb2.J304505 as tb2_J304505"
        strSql += ",tb2.J304506 as tb2_J304506"
        strSql += ",tb2.J304507 as tb2_J304507"

        strSql += ",tb2.J334101 as tb2_J334101"
        strSql += ",tb2.J334102 as tb2_J334102"
        strSql += ",tb2.J334103 as tb2_J334103"
        strSql += ",tb2.J334104 as tb2_J334104"
        strSql += ",tb2.J334105 as tb2_J334105"
        strSql += ",tb2.J334106 as tb2_J334106"
        strSql += ",tb2.J334107 as tb2_J334107"

        strSql += ",tb2.J334501 as tb2_J334501"
        strSql += ",tb2.J334502 as tb2_J334502"
        strSql += ",tb2.J334503 as tb2_J334503"
        strSql += ",tb2.J334504 as tb2_J334504"
        strSql += ",tb2.J334505 as tb2_J334505"
        strSql += ",tb2.J334506 as tb2_J334506"
        strSql += ",tb2.J334507 as tb2_J334507"

        strSql += ",tb2.J404101 as tb2_J404101"
        strSql += ",tb2.J404102 as tb2_J404102"
        strSql += ",tb2.J404103 as tb2_J404103"
        strSql += ",tb2.J404104 as tb2_J404104"
        strSql += ",tb2.J404105 as tb2_J404105"
        strSql += ",tb2.J404106 as tb2_J404106"
        strSql += ",tb2.J404107 as tb2_J404107"

        strSql += ",tb2.J404501 as tb2_J404501"
        strSql += ",tb2.J404502 as tb2_J404502"
        strSql += ",tb2.J404503 as tb2_J404503"
        strSql += ",tb2.J404504 as tb2_J404504"
        strSql += ",tb2.J404505 as tb2_J404505"
        strSql += ",tb2.J404506 as tb2_J404506"
        strSql += ",tb2.J404507 as tb2_J404507"

        strSql += ",tb2.J434101 as tb2_J434101"
        strSql += ",tb2.J434102 as tb2_J434102"
        strSql += ",tb2.J434103 as tb2_J434103"
        strSql += ",tb2.J434104 as tb2_J434104"
        strSql += ",tb2.J434105 as tb2_J434105"
        strSql += ",tb2.J434106 as tb2_J434106"
        strSql += ",tb2.J434107 as tb2_J434107"

        strSql += ",tb2.J434501 as tb2_J434501"
        strSql += ",tb2.J434502 as tb2_J434502"
        strSql += ",tb2.J434503 as tb2_J434503"
        strSql += ",tb2.J434504 as tb2_J434504"
        strSql += ",tb2.J434505 as tb2_J434505"
        strSql += ",tb2.J434506 as tb2_J434506"
        strSql += ",tb2.J434507 as tb2_J434507"

        strSql += ",tb2.J364101 as tb2_J364101"
        strSql += ",tb2.J364102 as tb2_J364102"
        strSql += ",tb2.J364103 as tb2_J364103"
        strSql += ",tb2.J364104 as tb2_J364104"
        strSql += ",tb2.J364105 as tb2_J364105"
        strSql += ",tb2.J364106 as tb2_J364106"
        strSql += ",tb2.J364107 as tb2_J364107"

        strSql += ",tb2.J364501 as tb2_J364501"
        strSql += ",tb2.J364502 as tb2_J364502"
        strSql += ",tb2.J364503 as tb2_J364503"
        strSql += ",tb2.J364504 as tb2_J364504"
        strSql += ",tb2.J364505 as tb2_J364505"
        strSql += ",tb2.J364506 as tb2_J364506"
        strSql += ",tb2.J364507 as tb2_J364507"

        strSql += ",tb2.J464101 as tb2_J464101"
        strSql += ",tb2.J464102 as tb2_J464102"
        strSql += ",tb2.J464103 as tb2_J464103"
        strSql += ",tb2.J464104 as tb2_J464104"
        strSql += ",tb2.J464105 as tb2_J464105"
        strSql += ",tb2.J464106 as tb2_J464106"
        strSql += ",tb2.J464107 as tb2_J464107"

        strSql += ",tb2.J464501 as tb2_J464501"
        strSql += ",tb2.J464502 as tb2_J464502"
        strSql += ",tb2.J464503 as tb2_J464503"
        strSql += ",tb2.J464504 as tb2_J464504"
        strSql += ",tb2.J464505 as tb2_J464505"
        strSql += ",tb2.J464506 as tb2_J464506"
        strSql += ",tb2.J464507 as tb2_J464507"



        ' Correlated subquery giving the insurer name for each row; a scalar subquery that finds
        ' more than one 保険者マスタ row for the same TCD and HCD raises a database error, so that pair
        ' is expected to be unique.
        strSql += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' Era labels for gﾈﾝﾄﾞ and the five years after it (Wareki1 to Wareki5) become constant
        ' string columns repeated on every row; CType to String formats the date with the current
        ' culture before GetWarekiR receives it, and every space is stripped from the result.
        strSql += ",'" & cm.GetWarekiR(CType(gﾈﾝﾄﾞ, String)).Replace(" ", "") & "' as Wareki"
        strSql += ",'" & cm.GetWarekiR(CType(DateAdd("yyyy", 1, gﾈﾝﾄﾞ), String)).Replace(" ", "") & "' as Wareki1"
        strSql += ",'" & cm.GetWarekiR(CType(DateAdd("yyyy", 2, gﾈﾝﾄﾞ), String)).Replace(" ", "") & "' as Wareki2"
        strSql += ",'" & cm.GetWarekiR(CType(DateAdd("yyyy", 3, gﾈﾝﾄﾞ), String)).Replace(" ", "") & "' as Wareki3"
        strSql += ",'" & cm.GetWarekiR(CType(DateAdd("yyyy", 4, gﾈﾝﾄﾞ), String)).Replace(" ", "") & "' as Wareki4"
        strSql += ",'" & cm.GetWarekiR(CType(DateAdd("yyyy", 5, gﾈﾝﾄﾞ), String)).Replace(" ", "") & "' as Wareki5"

        ' Wareki01 to Wareki05 are the same labels for one to five years before gﾈﾝﾄﾞ; DateAdd
        ' with "yyyy" and a negative count moves whole years back, so 2020-04-01 with -2 gives
        ' 2018-04-01.
        strSql += ",'" & cm.GetWarekiR(CType(DateAdd("yyyy", -1, gﾈﾝﾄﾞ), String)).Replace(" ", "") & "' as Wareki01"
        strSql += ",'" & cm.GetWarekiR(CType(DateAdd("yyyy", -2, gﾈﾝﾄﾞ), String)).Replace(" ", "") & "' as Wareki02"
        strSql += ",'" & cm.GetWarekiR(CType(DateAdd("yyyy", -3, gﾈﾝﾄﾞ), String)).Replace(" ", "") & "' as Wareki03"
        strSql += ",'" & cm.GetWarekiR(CType(DateAdd("yyyy", -4, gﾈﾝﾄﾞ), String)).Replace(" ", "") & "' as Wareki04"
        strSql += ",'" & cm.GetWarekiR(CType(DateAdd("yyyy", -5, gﾈﾝﾄﾞ), String)).Replace(" ", "") & "' as Wareki05"

        strSql += ", hm1.TNM as hm1_TNM"
        strSql += ", hm1.HNM as hm1_HNM"
        strSql += ", tm1.TNM as tm1_TNM"
        ' Shows the insurer's oldhcd when it is positive, otherwise hcd, as three digits with no
        ' padding blank; oldhcd 0 and hcd 42 give "042", and oldhcd 7 gives "007".
        strSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSql += ", jm1.印刷F as jm1_印刷F"

        ' The check time reaches the report as HH24:MI:SS text rather than as a time value.
        strSql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the GENGO rows whose date range covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and kaisi
        ' respectively, matched by the joins below.
        strSql += ", gm1.GENGO as gm1_GENGO"
        strSql += ", gm1.SDATE as gm1_SDATE"

        strSql += ", gm2.GENGO as gm2_GENGO"
        strSql += ", gm2.SDATE as gm2_SDATE"

        strSql += ", gm3.GENGO as gm3_GENGO"
        strSql += ", gm3.SDATE as gm3_SDATE"

        Dim kaisi As Date
        ' VB's And binds tighter than Or, so the test is (1 to 299) or 0 or 999; those insurer
        ' numbers start three months before gﾈﾝｹﾞﾂ and all others two. With gﾈﾝｹﾞﾂ 2020-06-01,
        ' insurer 5 gives 2020-03-01 and insurer 350 gives 2020-04-01.
        kaisi = CDate(IIf(CType(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Integer) >= 1 And CType(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Integer) <= 299 Or CType(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Integer) = 0 Or CType(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Integer) = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))

        ' kaisi is turned into text with the current culture's default date format and sent as the
        ' constant column stuki.
        strSql += ",'" & kaisi & "' as stuki"

        strSql += " from JISY07011 as tb1"
        ' The inner join keeps only rows that exist in both tables with equal NENDO, TCD, HCD and
        ' DIV, so a row missing from either table drops out of the report.
        strSql += " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        ' Left joins keep every tb1 row even when a master row is missing; the joined columns are
        ' then null.
        strSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY collapses 状況F rows whose listed columns are all equal, so exact duplicates
        ' do not multiply report rows; the join also requires jm1.DIV to be 'J', so status rows
        ' under any other DIV leave the jm1 columns null.
        strSql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' SDATE and EDATE are compared with eight-digit yyyyMMdd text, which sorts in date order;
        ' a date covered by no GENGO row yields nulls, and a date covered by two rows doubles
        ' every result row.
        strSql += " left join GENGO as gm1 on gm1.SDATE <= '" & CType(gﾈﾝﾄﾞ, Date).ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & CType(gﾈﾝﾄﾞ, Date).ToString("yyyyMMdd") & "'"
        strSql += " left join GENGO as gm2 on gm2.SDATE <= '" & CType(gﾈﾝｹﾞﾂ, Date).ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & CType(gﾈﾝｹﾞﾂ, Date).ToString("yyyyMMdd") & "'"
        strSql += " left join GENGO as gm3 on gm3.SDATE <= '" & CType(kaisi, Date).ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & CType(kaisi, Date).ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ is inserted here as a Date converted with the current culture's default format,
        ' unlike the explicit yyyyMMdd strings used in the GENGO joins.
        strSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSql += "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With gikbn1 = 0 only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected; with gikbn1 = 1 every insurer
        ' whose 保険者マスタ SEL is 1 is selected; any other gikbn1 value matches no row.
        strSql += "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "   and    " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD   and   HCD = tb1.HCD)  = 1   and    " & gikbn1.ToString & "= 1))"

        ' Applied on top of the selection above, so a chosen insurer outside 300 to 887 yields an
        ' empty table and an empty report.
        strSql += "   and   tb1.HCD between 300 and 887"

        ' 06 is a numeric literal equal to 6, and it filters tb1 only; tb2 follows through the DIV
        ' equality in the join.
        strSql += "   and   tb1.DIV = 06"

        ' Sorting by hcd fixes the order in which insurers appear in the report.
        strSql += " ORDER BY tb1.hcd "
        strSql += ";"

        ' Assigning to the function name sets the return value.
        Sql_Select_Set = strSql
    End Function

    ''' <summary>
    ''' Shows two text parts in a browser alert by writing an inline script into the current
    ''' response.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strScript As String
        strScript = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters, so each message stays
        ' inside the single-quoted literal; the \n between the parts is a JavaScript escape that
        ' puts them on separate alert lines.
        strScript = strScript + "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript = strScript + "<" & "/script>"

        ' Written as raw markup into the response, so the alert appears when the browser loads
        ' whatever the response contains.
        Response.Write(strScript)

    End Sub
End Class
