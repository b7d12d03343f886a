' Renders one report as a PDF straight into the HTTP response. Page_Load reads the session's Param
' structure into page fields, and Sql_Select_Set builds a single SELECT from those fields. The
' query result is bound to the local report J060114印.rdlc, which is rendered to PDF bytes and
' written out before the response is ended. Sql_Select_Set reads the fields, so they must be
' filled before it is called. Any other failure is shown to the user through JMsgBox as a browser
' alert.
Imports System.Net.Mail
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.xml
Imports iTextSharp.text.pdf

Imports System.Data.OleDb


Partial Public Class J060114印
    Inherits System.Web.UI.Page

    Dim guserid As String

    ''' <summary>
    ''' These fields are refilled from the session Param on every request, because a Page instance
    ''' is created per request and keeps nothing between them.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String

    Dim gikbn1 As Integer           '保険事業所一般用,協会共通用
    Dim gikbn2 As Integer           '保険事業所短期
    Dim gikbn3 As Integer           '保険事業所後・前
    Dim gskbn1 As String            '所属保険者略称一般用,協会共通用
    Dim gskbn2 As String            '所属保険者略称短期
    Dim gskbn3 As String            '所属保険者略称後・前

    Dim gchkkey As String

    ''' <summary>
    ''' Holds nine elements, indexes 0 through 8, because a Visual Basic array bound is the upper
    ''' index and not the count.
    ''' </summary>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Supplies GetWarekiR, which Sql_Select_Set uses to build the Wareki label columns.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' The new structure is only a placeholder until Page_Load replaces it with the session copy.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing Param means the session has expired or was never set up. Response.Redirect
        ' with its default arguments ends the response, so the field copies below run only when
        ' Param exists.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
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

        ' Concatenates fixed-width parts. For example, a gﾈﾝﾄﾞ year of 2019, a gﾈﾝｹﾞﾂ of 2020-03,
        ' a gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ of 5, a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 12 and a gdiv of 1 give
        ' "2019"+"202003"+"05"+"012"+"01". Numbers wider than their format, such as 1234 under d3,
        ' are not truncated, so the key then grows longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim localPath As String
        ' Maps the application root to a physical folder ending in a separator, so the report file
        ' name appended later resolves to the application's root directory.
        localPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim MainDB As New OdbcDbIf

        ' This empty DataSet is replaced by the query result. The name "DataSet1" also appears on
        ' the report data source below.
        Dim DsRep As DataSet = New DataSet("DataSet1")
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource

        Dim Sql As String

        ' The SQL is built before the Try block, so the session-derived fields must already be
        ' assigned when this runs.
        Sql = Sql_Select_Set()

        Try
            ' Connecting inside the Try block means the Finally block disconnects on every exit,
            ' including the abort raised by Response.End.
            MainDB.Connect("kokuho", "kokuho", "<db-password>", -1)

            DsRep = MainDB.ExecuteSql3(Sql, -1)

            ' Reset clears any earlier report definition and data sources before the path is set,
            ' so the single Add below is the report's only source.
            ReportViewer1.Reset()

            ReportViewer1.LocalReport.ReportPath = localPath & "J060114印.rdlc"

            ' A local report looks up its data by dataset name, so this name must match the
            ' dataset declared inside the rdlc. Only the first table of the result is bound.
            rds.Name = "DataSet1"
            rds.Value = DsRep.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rds)
            Dim tabledata() As Byte
            ' The PDF format is requested with no device info. The out values for mime type,
            ' encoding, extension, streams and warnings are discarded by passing Nothing.
            tabledata = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' This content type makes the browser treat the written bytes as a PDF document
            ' instead of HTML.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(tabledata)

            ' Response.End flushes the PDF and stops the page by raising ThreadAbortException,
            ' which the first Catch absorbs.
            Response.End()

            DsRep.Dispose()

            rds = Nothing

        Catch ex As System.Threading.ThreadAbortException

        Catch ex As Exception
            ' Ordinary errors are reported with the method name as the first line of an alert, and
            ' the exception message as the second.
            JMsgBox("Page_Load", ex.Message)
        Finally
            MainDB.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT statement, terminated by a semicolon. It joins the two JISY0701 tables
    ''' with master and status data, then appends computed era labels and dates as literal columns.
    ''' Every column is aliased with its source prefix, such as tb1_ or tb2_. The bound DataTable
    ''' therefore carries these alias names as its column names, so renaming an alias changes what
    ''' the report sees.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim RtnSql As String = ""
        RtnSql = "select "

        RtnSql += " tb1.J1021 as tb1_J1021"
        RtnSql += ",tb1.J1031 as tb1_J1031"
        RtnSql += ",tb1.J1201 as tb1_J1201"
        RtnSql += ",tb1.J1211 as tb1_J1211"
        RtnSql += ",tb1.NENDO as tb1_NENDO"
        RtnSql += ",tb1.TCD as tb1_TCD"
        RtnSql += ",tb1.HCD as tb1_HCD"
        RtnSql += ",tb1.J2021 as tb1_J2021"
        RtnSql += ",tb1.J2031 as tb1_J2031"
        RtnSql += ",tb1.J2201 as tb1_J2201"
        RtnSql += ",tb1.J2211 as tb1_J2211"
        RtnSql += ",tb1.J1205 as tb1_J1205"
        RtnSql += ",tb1.J1215 as tb1_J1215"
        RtnSql += ",tb1.J1505 as tb1_J1505"
        RtnSql += ",tb1.J1515 as tb1_J1515"
        RtnSql += ",tb1.J1321 as tb1_J1321"
        RtnSql += ",tb1.J1331 as tb1_J1331"
        RtnSql += ",tb1.J1501 as tb1_J1501"
        RtnSql += ",tb1.J1511 as tb1_J1511"
        RtnSql += ",tb1.J2205 as tb1_J2205"
        RtnSql += ",tb1.J2215 as tb1_J2215"
        RtnSql += ",tb1.J2511 as tb1_J2511"
        RtnSql += ",tb1.J2515 as tb1_J2515"
        RtnSql += ",tb1.J2321 as tb1_J2321"
        RtnSql += ",tb1.J2331 as tb1_J2331"
        RtnSql += ",tb1.J2501 as tb1_J2501"
        RtnSql += ",tb1.J2505 as tb1_J2505"
        RtnSql += ",tb1.J1621 as tb1_J1621"
        RtnSql += ",tb1.J1631 as tb1_J1631"
        RtnSql += ",tb1.J1801 as tb1_J1801"
        RtnSql += ",tb1.J1805 as tb1_J1805"
        RtnSql += ",tb1.J1811 as tb1_J1811"
        RtnSql += ",tb1.J1815 as tb1_J1815"
        RtnSql += ",tb1.J2621 as tb1_J2621"
        RtnSql += ",tb1.J2631 as tb1_J2631"
        RtnSql += ",tb1.J2801 as tb1_J2801"
        RtnSql += ",tb1.J2805 as tb1_J2805"
        RtnSql += ",tb1.J2811 as tb1_J2811"
        RtnSql += ",tb1.J2815 as tb1_J2815"
        RtnSql += ",tb1.J104001 as tb1_J104001"
        RtnSql += ",tb1.J104002 as tb1_J104002"
        RtnSql += ",tb1.J104003 as tb1_J104003"
        RtnSql += ",tb1.J104004 as tb1_J104004"
        RtnSql += ",tb1.J104005 as tb1_J104005"
        RtnSql += ",tb1.J104006 as tb1_J104006"
        RtnSql += ",tb1.J104007 as tb1_J104007"
        RtnSql += ",tb1.J104008 as tb1_J104008"
        RtnSql += ",tb1.J104009 as tb1_J104009"
        RtnSql += ",tb1.J104101 as tb1_J104101"
        RtnSql += ",tb1.J104102 as tb1_J104102"
        RtnSql += ",tb1.J104103 as tb1_J104103"
        RtnSql += ",tb1.J104104 as tb1_J104104"
        RtnSql += ",tb1.J104105 as tb1_J104105"
        RtnSql += ",tb1.J104106 as tb1_J104106"
        RtnSql += ",tb1.J104107 as tb1_J104107"
        RtnSql += ",tb1.J104108 as tb1_J104108"
        RtnSql += ",tb1.J104109 as tb1_J104109"
        RtnSql += ",tb1.J104401 as tb1_J104401"
        RtnSql += ",tb1.J104402 as tb1_J104402"
        RtnSql += ",tb1.J104403 as tb1_J104403"
        RtnSql += ",tb1.J104404 as tb1_J104404"
        RtnSql += ",tb1.J104405 as tb1_J104405"
        RtnSql += ",tb1.J104406 as tb1_J104406"
        RtnSql += ",tb1.J104407 as tb1_J104407"
        RtnSql += ",tb1.J104408 as tb1_J104408"
        RtnSql += ",tb1.J104409 as tb1_J104409"
        RtnSql += ",tb1.J104501 as tb1_J104501"
        RtnSql += ",tb1.J104502 as tb1_J104502"
        RtnSql += ",tb1.J104503 as tb1_J104503"
        RtnSql += ",tb1.J104504 as tb1_J104504"
        RtnSql += ",tb1.J104505 as tb1_J104505"
        RtnSql += ",tb1.J104506 as tb1_J104506"
        RtnSql += ",tb1.J104507 as tb1_J104507"
        RtnSql += ",tb1.J104508 as tb1_J104508"
        RtnSql += ",tb1.J104509 as tb1_J104509"
        RtnSql += ",tb1.J204001 as tb1_J204001"
        RtnSql += ",tb1.J204002 as tb1_J204002"
        RtnSql += ",tb1.J204003 as tb1_J204003"
        RtnSql += ",tb1.J204004 as tb1_J204004"
        RtnSql += ",tb1.J204005 as tb1_J204005"
        RtnSql += ",tb1.J204006 as tb1_J204006"
        RtnSql += ",tb1.J204007 as tb1_J204007"
        RtnSql += ",tb1.J204008 as tb1_J204008"
        RtnSql += ",tb1.J204009 as tb1_J204009"
        RtnSql += ",tb1.J204101 as tb1_J204101"
        RtnSql += ",tb1.J204102 as tb1_J204102"
        RtnSql += ",tb1.J204103 as tb1_J204103"
        RtnSql += ",tb1.J204104 as tb1_J204104"
        RtnSql += ",tb1.J204105 as tb1_J204105"
        RtnSql += ",tb1.J204106 as tb1_J204106"
        RtnSql += ",tb1.J204107 as tb1_J204107"
        RtnSql += ",tb1.J204108 as tb1_J204108"
        RtnSql += ",tb1.J204109 as tb1_J204109"
        RtnSql += ",tb1.J204401 as tb1_J204401"
        RtnSql += ",tb1.J204402 as tb1_J204402"
        RtnSql += ",tb1.J204403 as tb1_J204403"
        RtnSql += ",tb1.J204404 as tb1_J204404"
        RtnSql += ",tb1.J204405 as tb1_J204405"
        RtnSql += ",tb1.J204406 as tb1_J204406"
        RtnSql += ",tb1.J204407 as tb1_J204407"
        RtnSql += ",tb1.J204408 as tb1_J204408"
        RtnSql += ",tb1.J204409 as tb1_J204409"
        RtnSql += ",tb1.J134101 as tb1_J134101"
        RtnSql += ",tb1.J134102 as tb1_J134102"
        RtnSql += ",tb1.J134103 as tb1_J134103"
        RtnSql += ",tb1.J134104 as tb1_J134104"
        RtnSql += ",tb1.J134105 as tb1_J134105"
        RtnSql += ",tb1.J134106 as tb1_J134106"
        RtnSql += ",tb1.J134107 as tb1_J134107"
        RtnSql += ",tb1.J134108 as tb1_J134108"
        RtnSql += ",tb1.J134109 as tb1_J134109"
        RtnSql += ",tb1.J134501 as tb1_J134501"
        RtnSql += ",tb1.J134502 as tb1_J134502"
        RtnSql += ",tb1.J134503 as tb1_J134503"
        RtnSql += ",tb1.J134504 as tb1_J134504"
        RtnSql += ",tb1.J134505 as tb1_J134505"
        RtnSql += ",tb1.J134506 as tb1_J134506"
        RtnSql += ",tb1.J134507 as tb1_J134507"
        RtnSql += ",tb1.J134508 as tb1_J134508"
        RtnSql += ",tb1.J134509 as tb1_J134509"
        RtnSql += ",tb1.J204501 as tb1_J204501"
        RtnSql += ",tb1.J204502 as tb1_J204502"
        RtnSql += ",tb1.J204503 as tb1_J204503"
        RtnSql += ",tb1.J204504 as tb1_J204504"
        RtnSql += ",tb1.J204505 as tb1_J204505"
        RtnSql += ",tb1.J204506 as tb1_J204506"
        RtnSql += ",tb1.J204507 as tb1_J204507"
        RtnSql += ",tb1.J204508 as tb1_J204508"
        RtnSql += ",tb1.J204509 as tb1_J204509"
        RtnSql += ",tb1.J234101 as tb1_J234101"
        RtnSql += ",tb1.J234102 as tb1_J234102"
        RtnSql += ",tb1.J234103 as tb1_J234103"
        RtnSql += ",tb1.J234104 as tb1_J234104"
        RtnSql += ",tb1.J234105 as tb1_J234105"
        RtnSql += ",tb1.J234106 as tb1_J234106"
        RtnSql += ",tb1.J234107 as tb1_J234107"
        RtnSql += ",tb1.J234108 as tb1_J234108"
        RtnSql += ",tb1.J234109 as tb1_J234109"
        RtnSql += ",tb1.J234501 as tb1_J234501"
        RtnSql += ",tb1.J234502 as tb1_J234502"
        RtnSql += ",tb1.J234503 as tb1_J234503"
        RtnSql += ",tb1.J234504 as tb1_J234504"
        RtnSql += ",tb1.J234505 as tb1_J234505"
        RtnSql += ",tb1.J234506 as tb1_J234506"
        RtnSql += ",tb1.J234507 as tb1_J234507"
        RtnSql += ",tb1.J234508 as tb1_J234508"
        RtnSql += ",tb1.J234509 as tb1_J234509"
        RtnSql += ",tb1.J164101 as tb1_J164101"
        RtnSql += ",tb1.J164102 as tb1_J164102"
        RtnSql += ",tb1.J164103 as tb1_J164103"
        RtnSql += ",tb1.J164104 as tb1_J164104"
        RtnSql += ",tb1.J164105 as tb1_J164105"
        RtnSql += ",tb1.J164106 as tb1_J164106"
        RtnSql += ",tb1.J164107 as tb1_J164107"
        RtnSql += ",tb1.J164108 as tb1_J164108"
        RtnSql += ",tb1.J164109 as tb1_J164109"
        RtnSql += ",tb1.J164501 as tb1_J164501"
        RtnSql += ",tb1.J164502 as tb1_J164502"
        RtnSql += ",tb1.J164503 as tb1_J164503"
        RtnSql += ",tb1.J164504 as tb1_J164504"
        RtnSql += ",tb1.J164505 as tb1_J164505"
        RtnSql += ",tb1.J164506 as tb1_J164506"
        RtnSql += ",tb1.J164507 as tb1_J164507"
        RtnSql += ",tb1.J164508 as tb1_J164508"
        RtnSql += ",tb1.J164509 as tb1_J164509"
        RtnSql += ",tb1.J264101 as tb1_J264101"
        RtnSql += ",tb1.J264102 as tb1_J264102"
        RtnSql += ",tb1.J264103 as tb1_J264103"
        RtnSql += ",tb1.J264104 as tb1_J264104"
        RtnSql += ",tb1.J264105 as tb1_J264105"
        RtnSql += ",tb1.J264106 as tb1_J264106"
        RtnSql += ",tb1.J264107 as tb1_J264107"
        RtnSql += ",tb1.J264108 as tb1_J264108"
        RtnSql += ",tb1.J264109 as tb1_J264109"
        RtnSql += ",tb1.J264501 as tb1_J264501"
        RtnSql += ",tb1.J264502 as tb1_J264502"
        RtnSql += ",tb1.J264503 as tb1_J264503"
        RtnSql += ",tb1.J264504 as tb1_J264504"
        RtnSql += ",tb1.J264505 as tb1_J264505"
        RtnSql += ",tb1.J264506 as tb1_J264506"
        RtnSql += ",tb1.J264507 as tb1_J264507"
        RtnSql += ",tb1.J264508 as tb1_J264508"
        RtnSql += ",tb1.J264509 as tb1_J264509"

        ' tb2 columns follow the same prefix scheme. The join condition below pairs each tb1 row
        ' with the tb2 row that has the same NENDO, TCD, HCD and DIV.
        RtnSql += ",tb2.J3021 as tb2_J3021"
        RtnSql += ",tb2.J3031 as tb2_J3031"
        RtnSql += ",tb2.J3201 as tb2_J3201"
        RtnSql += ",tb2.J1191 as tb2_J1191"
        RtnSql += ",tb2.J2191 as tb2_J2191"
        RtnSql += ",tb2.J3191 as tb2_J3191"
        RtnSql += ",tb2.J4191 as tb2_J4191"
        RtnSql += ",tb2.J5191 as tb2_J5191"
        RtnSql += ",tb2.J3331 as tb2_J3331"
        RtnSql += ",tb2.J3321 as tb2_J3321"
        RtnSql += ",tb2.J3205 as tb2_J3205"
        RtnSql += ",tb2.J3501 as tb2_J3501"
        RtnSql += ",tb2.J3505 as tb2_J3505"
        RtnSql += ",tb2.J3211 as tb2_J3211"
        RtnSql += ",tb2.J3215 as tb2_J3215"
        RtnSql += ",tb2.J3511 as tb2_J3511"
        RtnSql += ",tb2.J3515 as tb2_J3515"
        RtnSql += ",tb2.J4021 as tb2_J4021"
        RtnSql += ",tb2.J4321 as tb2_J4321"
        RtnSql += ",tb2.J4031 as tb2_J4031"
        RtnSql += ",tb2.J4331 as tb2_J4331"
        RtnSql += ",tb2.J4201 as tb2_J4201"
        RtnSql += ",tb2.J4205 as tb2_J4205"
        RtnSql += ",tb2.J4501 as tb2_J4501"
        RtnSql += ",tb2.J4505 as tb2_J4505"
        RtnSql += ",tb2.J4211 as tb2_J4211"
        RtnSql += ",tb2.J4215 as tb2_J4215"
        RtnSql += ",tb2.J4511 as tb2_J4511"
        RtnSql += ",tb2.J4515 as tb2_J4515"
        RtnSql += ",tb2.J5211 as tb2_J5211"
        RtnSql += ",tb2.J5215 as tb2_J5215"
        RtnSql += ",tb2.J5515 as tb2_J5515"
        RtnSql += ",tb2.J5511 as tb2_J5511"
        RtnSql += ",tb2.J1491 as tb2_J1491"
        RtnSql += ",tb2.J2491 as tb2_J2491"
        RtnSql += ",tb2.J3491 as tb2_J3491"
        RtnSql += ",tb2.J4491 as tb2_J4491"
        RtnSql += ",tb2.J5491 as tb2_J5491"
        RtnSql += ",tb2.J3621 as tb2_J3621"
        RtnSql += ",tb2.J3631 as tb2_J3631"
        RtnSql += ",tb2.J3801 as tb2_J3801"
        RtnSql += ",tb2.J3805 as tb2_J3805"
        RtnSql += ",tb2.J3811 as tb2_J3811"
        RtnSql += ",tb2.J3815 as tb2_J3815"
        RtnSql += ",tb2.J4621 as tb2_J4621"
        RtnSql += ",tb2.J4631 as tb2_J4631"
        RtnSql += ",tb2.J4801 as tb2_J4801"
        RtnSql += ",tb2.J4805 as tb2_J4805"
        RtnSql += ",tb2.J4811 as tb2_J4811"
        RtnSql += ",tb2.J4815 as tb2_J4815"
        RtnSql += ",tb2.J5811 as tb2_J5811"
        RtnSql += ",tb2.J5815 as tb2_J5815"
        RtnSql += ",tb2.J1791 as tb2_J1791"
        RtnSql += ",tb2.J2791 as tb2_J2791"
        RtnSql += ",tb2.J3791 as tb2_J3791"
        RtnSql += ",tb2.J4791 as tb2_J4791"
        RtnSql += ",tb2.J5791 as tb2_J5791"
        RtnSql += ",tb2.J304001 as tb2_J304001"
        RtnSql += ",tb2.J304002 as tb2_J304002"
        RtnSql += ",tb2.J304003 as tb2_J304003"
        RtnSql += ",tb2.J304004 as tb2_J304004"
        RtnSql += ",tb2.J304005 as tb2_J304005"
        RtnSql += ",tb2.J304006 as tb2_J304006"
        RtnSql += ",tb2.J304007 as tb2_J304007"
        RtnSql += ",tb2.J304101 as tb2_J304101"
        RtnSql += ",tb2.J304102 as tb2_J304102"
        RtnSql += ",tb2.J304103 as tb2_J304103"
        RtnSql += ",tb2.J304104 as tb2_J304104"
        RtnSql += ",tb2.J304105 as tb2_J304105"
        RtnSql += ",tb2.J304106 as tb2_J304106"
        RtnSql += ",tb2.J304107 as tb2_J304107"
        RtnSql += ",tb2.J304401 as tb2_J304401"
        RtnSql += ",tb2.J304402 as tb2_J304402"
        RtnSql += ",tb2.J304403 as tb2_J304403"
        RtnSql += ",tb2.J304404 as tb2_J304404"
        RtnSql += ",tb2.J304405 as tb2_J304405"
        RtnSql += ",tb2.J304406 as tb2_J304406"
        RtnSql += ",tb2.J304407 as tb2_J304407"
        RtnSql += ",tb2.J404001 as tb2_J404001"
        RtnSql += ",tb2.J404002 as tb2_J404002"
        RtnSql += ",tb2.J404003 as tb2_J404003"
        RtnSql += ",tb2.J404004 as tb2_J404004"
        RtnSql += ",tb2.J404005 as tb2_J404005"
        RtnSql += ",tb2.J404006 as tb2_J404006"
        RtnSql += ",tb2.J404007 as tb2_J404007"
        RtnSql += ",tb2.J404401 as tb2_J404401"
        RtnSql += ",tb2.J404402 as tb2_J404402"
        RtnSql += ",tb2.J404403 as tb2_J404403"
        RtnSql += ",tb2.J404404 as tb2_J404404"
        RtnSql += ",tb2.J404405 as tb2_J404405"
        RtnSql += ",tb2.J404406 as tb2_J404406"
        RtnSql += ",tb2.J404407 as tb2_J404407"
        RtnSql += ",tb2.J304501 as tb2_J304501"
        RtnSql += ",tb2.J304502 as tb2_J304502"
        RtnSql += ",tb2.J304503 as tb2_J304503"
        RtnSql += ",tb2.J304504 as tb2_J304504"
        RtnSql += ",tb2.J304505 as tb2_J304505"
        RtnSql += ",tb2.J304506 as tb2_J304506"
        RtnSql += ",tb2.J304507 as tb2_J304507"
        RtnSql += ",tb2.J334101 as tb2_J334101"
        RtnSql += ",tb2.J334102 as tb2_J334102"
        RtnSql += ",tb2.J334103 as tb2_J334103"
        RtnSql += ",tb2.J334104 as tb2_J334104"
        RtnSql += ",tb2.J334105 as tb2_J334105"
        RtnSql += ",tb2.J334106 as tb2_J334106"
        RtnSql += ",tb2.J334107 as tb2_J334107"
        RtnSql += ",tb2.J334501 as tb2_J334501"
        RtnSql += ",tb2.J334502 as tb2_J334502"
        RtnSql += ",tb2.J334503 as tb2_J334503"
        RtnSql += ",tb2.J334504 as tb2_J334504"
        RtnSql += ",tb2.J334505 as tb2_J334505"
        RtnSql += ",tb2.J334506 as tb2_J334506"
        RtnSql += ",tb2.J334507 as tb2_J334507"
        RtnSql += ",tb2.J404101 as tb2_J404101"
        RtnSql += ",tb2.J404102 as tb2_J404102"
        RtnSql += ",tb2.J404103 as tb2_J404103"
        RtnSql += ",tb2.J404104 as tb2_J404104"
        RtnSql += ",tb2.J404105 as tb2_J404105"
        RtnSql += ",tb2.J404106 as tb2_J404106"
        RtnSql += ",tb2.J404107 as tb2_J404107"
        RtnSql += ",tb2.J404501 as tb2_J404501"
        RtnSql += ",tb2.J404502 as tb2_J404502"
        RtnSql += ",tb2.J404503 as tb2_J404503"
        RtnSql += ",tb2.J404504 as tb2_J404504"
        RtnSql += ",tb2.J404505 as tb2_J404505"
        RtnSql += ",tb2.J404506 as tb2_J404506"
        RtnSql += ",tb2.J404507 as tb2_J404507"
        RtnSql += ",tb2.J434101 as tb2_J434101"
        RtnSql += ",tb2.J434102 as tb2_J434102"
        RtnSql += ",tb2.J434103 as tb2_J434103"
        RtnSql += ",tb2.J434104 as tb2_J434104"
        RtnSql += ",tb2.J434105 as tb2_J434105"
        RtnSql += ",tb2.J434106 as tb2_J434106"
        RtnSql += ",tb2.J434107 as tb2_J434107"
        RtnSql += ",tb2.J434501 as tb2_J434501"
        RtnSql += ",tb2.J434502 as tb2_J434502"
        RtnSql += ",tb2.J434503 as tb2_J434503"
        RtnSql += ",tb2.J434504 as tb2_J434504"
        RtnSql += ",tb2.J434505 as tb2_J434505"
        RtnSql += ",tb2.J434506 as tb2_J434506"
        RtnSql += ",tb2.J434507 as tb2_J434507"
        RtnSql += ",tb2.J364101 as tb2_J364101"
        RtnSql += ",tb2.J364102 as tb2_J364102"
        RtnSql += ",tb2.J364103 as tb2_J364103"
        RtnSql += ",tb2.J364104 as tb2_J364104"
        RtnSql += ",tb2.J364105 as tb2_J364105"
        RtnSql += ",tb2.J364106 as tb2_J364106"
        RtnSql += ",tb2.J364107 as tb2_J364107"
        RtnSql += ",tb2.J364501 as tb2_J364501"
        RtnSql += ",tb2.J364502 as tb2_J364502"
        RtnSql += ",tb2.J364503 as tb2_J364503"
        RtnSql += ",tb2.J364504 as tb2_J364504"
        RtnSql += ",tb2.J364505 as tb2_J364505"
        RtnSql += ",tb2.J364506 as tb2_J364506"
        RtnSql += ",tb2.J364507 as tb2_J364507"
        RtnSql += ",tb2.J464101 as tb2_J464101"
        RtnSql += ",tb2.J464102 as tb2_J464102"
        RtnSql += ",tb2.J464103 as tb2_J464103"
        RtnSql += ",tb2.J464104 as tb2_J464104"
        RtnSql += ",tb2.J464105 as tb2_J464105"
        RtnSql += ",tb2.J464106 as tb2_J464106"
        RtnSql += ",tb2.J464107 as tb2_J464107"
        RtnSql += ",tb2.J464501 as tb2_J464501"
        RtnSql += ",tb2.J464502 as tb2_J464502"
        RtnSql += ",tb2.J464503 as tb2_J464503"
        RtnSql += ",tb2.J464504 as tb2_J464504"
        RtnSql += ",tb2.J464505 as tb2_J464505"
        RtnSql += ",tb2.J464506 as tb2_J464506"
        RtnSql += ",tb2.J464507 as tb2_J464507"
        ' A correlated lookup of HNM for the row's TCD and HCD. It yields null when the master has
        ' no such row.
        RtnSql += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' The era label is computed in Visual Basic with spaces removed and is embedded as a
        ' quoted literal, so every returned row carries the same value.
        RtnSql += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"

        ' Wareki1 to Wareki5 label the five years after gﾈﾝﾄﾞ, and Wareki01 to Wareki05 label the
        ' five years before it. DateAdd by whole years moves a 29 February date to 28 February in
        ' a non-leap target year.
        RtnSql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        RtnSql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        RtnSql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        RtnSql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        RtnSql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        RtnSql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        RtnSql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        RtnSql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        RtnSql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        RtnSql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        RtnSql += ", hm1.TNM as hm1_TNM"
        RtnSql += ", hm1.HNM as hm1_HNM"
        RtnSql += ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive and otherwise uses hcd. The code is zero-padded to
        ' three digits, with FM suppressing the leading sign blank, so 45 becomes '045'. A null
        ' oldhcd fails the comparison and also falls to hcd.
        RtnSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        RtnSql += ", jm1.印刷F as jm1_印刷F"
        RtnSql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Formats the check time as 24-hour HH:MI:SS text.
        RtnSql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the era rows whose date range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and yyyymm
        ' respectively.
        RtnSql += ", gm1.GENGO as gm1_GENGO"
        RtnSql += ", gm1.SDATE as gm1_SDATE"

        RtnSql += ", gm2.GENGO as gm2_GENGO"
        RtnSql += ", gm2.SDATE as gm2_SDATE"

        RtnSql += ", gm3.GENGO as gm3_GENGO"
        RtnSql += ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the three-month offset applies when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
        ' between 1 and 299, is 0, or is 999. Any other number takes two months. For example, a
        ' gﾈﾝｹﾞﾂ of 2020-04-01 gives 2020-01-01 for 12 and 2020-02-01 for 400. IIf evaluates both
        ' DateAdd calls and returns an Object, which is converted back to Date.
        Dim yyyymm As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' The date is turned into text with the default Date-to-String conversion, so the format
        ' of stuki follows the server's current culture.
        RtnSql += ",'" & yyyymm & "' as stuki"

        RtnSql += " from JISY07011 as tb1"
        ' Inner join, so only keys present in both tables produce rows.
        RtnSql += " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        ' Left joins keep a row even when its master or prefecture entry is missing. The joined
        ' columns are then null.
        RtnSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        RtnSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping by every selected column reduces 状況F to distinct combinations. The join keeps
        ' only status rows whose DIV is 'J'. When one key has several distinct combinations, the
        ' tb1 row is repeated once for each.
        RtnSql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each era join passes its date as yyyyMMdd text, and checks it against that era's SDATE
        ' and EDATE bounds.
        RtnSql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        RtnSql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        RtnSql += " left join GENGO as gm3 on gm3.SDATE <= '" & yyyymm.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & yyyymm.ToString("yyyyMMdd") & "'"

        ' gikbn1 is inlined as a literal, so exactly one branch can hold. If it is 0, only the
        ' insurer equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. If it is 1, every insurer whose master SEL is
        ' 1 is selected. Any other value returns no rows. Both cases are further limited to HCD
        ' 300 to 887 and DIV 12, so with gikbn1 at 0 a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside that range returns
        ' nothing. NENDO is compared with gﾈﾝﾄﾞ through the default Date-to-String conversion.
        RtnSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & "  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & "  and " & "  " & _
        "(" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & "  and " & "   " & gikbn1.ToString() & " = 0" & ")" & " or " & "( " & "(" & _
                "select SEL from 保険者マスタ where " & " " & "TCD = tb1.TCD " & "  and  " & " HCD = tb1.HCD" & ")" & " " & " = 1" & " " & "  and " & "   " & gikbn1.ToString() & "= 1" & ")" & ")" & " " & "  and " & "  tb1.HCD between 300 and 887" & " " & "  and " & "  tb1.DIV = 12"

        ' Rows reach the report in ascending insurer code order.
        RtnSql += " ORDER BY tb1.hcd "

        RtnSql += ";"

        Sql_Select_Set = RtnSql

    End Function

    ''' <summary>
    ''' Reports a failure as an inline script that raises a browser alert. JavaScriptStringEncode
    ''' escapes quotes and line breaks, so either message cannot end the string literal early. The
    ''' literal \n places the two parts on separate lines of the alert.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim wMes As String

        wMes = "<script language=javascript>"
        wMes = wMes & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        wMes = wMes & "</script>"
        Response.Write(wMes)

    End Sub

End Class
