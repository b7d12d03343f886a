' Renders a PDF report on each page load from one ODBC query. Page_Load copies the session's
' parameter structure into fields, and Sql_Select_Set builds the SQL text from those fields, so
' the fields must be set before the query is built. The result table is bound to a local RDLC
' report, rendered to PDF and written straight to the response. Any other error is shown to the
' browser as a script alert through JMsgBox.
Imports System.Data.Odbc

Public Class J06031印
    Inherits System.Web.UI.Page

    Private guserid As String                      'ﾛｸﾞｲﾝﾕｰｻﾞｰID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    ''' <summary>
    ''' Of the three integer selectors, only gikbn1 is read by the query, in the WHERE clause: 0
    ''' filters on the single gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 filters on rows flagged SEL = 1 in 保険者マスタ, and any
    ''' other value matches no rows.
    ''' </summary>
    Private gikbn1 As Integer                      '分類選択用
    Private gikbn2 As Integer                      '分類選択用
    Private gikbn3 As Integer                      '分類選択用
    Private gskbn1 As String                       '分類選択用
    Private gskbn2 As String                       '分類選択用
    Private gskbn3 As String                       '分類選択用

    Private gchkkey As String
    Private gupdchk(8) As String

    ''' <summary>
    ''' cm supplies GetWareki for the constant columns built in Sql_Select_Set; pm starts as a new
    ''' instance and is replaced by the session copy in Page_Load.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing session parameter sends the user to the login page with a timeout flag.
        ' Response.Redirect ends the request by default, so the rest of Page_Load does not run
        ' without parameters.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Values are copied into page fields so that Sql_Select_Set can read them without
        ' arguments.
        guserid = pm.guserid                       'ﾛｸﾞｲﾝﾕｰｻﾞｰID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1                         '分類選択用
        gikbn2 = pm.gikbn2                         '分類選択用
        gikbn3 = pm.gikbn3                         '分類選択用
        gskbn1 = pm.gskbn1                         '分類選択用
        gskbn2 = pm.gskbn2                         '分類選択用
        gskbn3 = pm.gskbn3                         '分類選択用

        ' The key is four digits of gﾈﾝﾄﾞ's year, then gﾈﾝｹﾞﾂ as yyyyMM, then the three numbers
        ' zero-padded to at least 2, 3 and 2 digits. For example, gﾈﾝﾄﾞ in 2020, gﾈﾝｹﾞﾂ in June
        ' 2020, 13, 5 and 0 give "2020"+"202006"+"13"+"005"+"00" = "20202020061300500", which is
        ' 17 characters. A value wider than its pad, such as 1000 for "d3", makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2") '更新チェック用キー項目セット

        ' MapPath of the application root plus "/" gives the site's physical folder, and the
        ' report file name is appended to it below.
        Dim rdlcReportPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim OdbcDbIf As New OdbcDbIf
        Dim dts As New DataSet("DataSet1")
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim strSelect As String

        ' The SQL is built before connecting, so a fault while building it happens outside the Try
        ' and skips both the alert and Disconnect.
        strSelect = Sql_Select_Set()

        Try
            ' Opens the connection with fixed arguments. Finally closes it on every exit from the
            ' Try, including the ThreadAbortException raised by Response.End.
            OdbcDbIf.Connect("kokuho", "kokuho", "<password>", -1)
            ' The query returns one row per matching tb1/tb2 pair, ordered by HCD. Only Tables(0)
            ' of the returned DataSet is used.
            dts = OdbcDbIf.ExecuteSql3(strSelect, -1)
            '↓↓2014/03/04 追加 ------------------------------------------------------------------
            Me.ReportViewer1.Reset()
            '↑↑2014/03/04 追加 ------------------------------------------------------------------
            Me.ReportViewer1.LocalReport.ReportPath = rdlcReportPath & "J06031印.rdlc"

            ' A local report finds its data source by name, so "DataSet1" must match the dataset
            ' name inside J06031印.rdlc. Reset runs before this so the viewer starts with no report
            ' path or data sources from an earlier state.
            rds.Name = "DataSet1"
            rds.Value = dts.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(rds)

            ' --- PDF出力
            Dim bytes() As Byte = Me.ReportViewer1.LocalReport.Render("PDF")

            ' The PDF bytes replace the page output. Response.End stops the request by raising
            ' ThreadAbortException, which the empty Catch absorbs so that the normal end is not
            ' reported as an error.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            Response.End()


            dts.Dispose()
            rds = Nothing
        Catch tae As System.Threading.ThreadAbortException

        Catch ex As Exception
            ' Any other exception becomes a browser alert that shows the method name and the
            ' exception message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            OdbcDbIf.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds one SELECT that joins JISY07031 (tb1) and JISY07032 (tb2) on NENDO, TCD, HCD and DIV.
    ''' Each column is aliased with its table prefix so that same-named columns stay distinct in the
    ''' DataTable. Computed era-style dates, constant strings built in .NET and lookup columns from
    ''' master tables are added as extra columns. gm10_WAREKI takes the year of J0012, subtracts the
    ''' first four characters of gm10.SDATE and adds 1, then appends the month and day. For example,
    ''' a 2021-04-01 date against an SDATE starting "2019" gives 2021-2019+1 = 3, so "3年" followed
    ''' by "4月1日" (FM drops padding). gm11_WAREKI does the same for J0021. The HNAME subquery
    ''' expects at most one 保険者マスタ row per TCD/HCD and yields null when there is none.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = "" _
        & "select " _
        & " tb1.J0011 as tb1_J0011" _
        & ",tb1.J1021 as tb1_J1021" _
        & ",tb1.J1031 as tb1_J1031" _
        & ",tb1.J1201 as tb1_J1201" _
        & ",tb1.J1202 as tb1_J1202" _
        & ",tb1.J1205 as tb1_J1205" _
        & ",tb1.J1211 as tb1_J1211" _
        & ",tb1.J1215 as tb1_J1215" _
        & ",tb1.NENDO as tb1_NENDO" _
        & ",tb1.TCD as tb1_TCD" _
        & ",tb1.HCD as tb1_HCD" _
        & ",tb1.J0012 as tb1_J0012" _
        & ",tb1.J0015 as tb1_J0015" _
        & ",tb1.J1207 as tb1_J1207" _
        & ",tb1.J2021 as tb1_J2021" _
        & ",tb1.J2031 as tb1_J2031" _
        & ",tb1.J2201 as tb1_J2201" _
        & ",tb1.J2202 as tb1_J2202" _
        & ",tb1.J2205 as tb1_J2205" _
        & ",tb1.J2211 as tb1_J2211" _
        & ",tb1.J2215 as tb1_J2215" _
        & ",tb1.J2207 as tb1_J2207" _
        & ",tb1.J1212 as tb1_J1212" _
        & ",tb1.J1217 as tb1_J1217" _
        & ",tb1.J2212 as tb1_J2212" _
        & ",tb1.J2217 as tb1_J2217" _
        & ",tb1.J0019 as tb1_J0019" _
        & ",tb1.J0020 as tb1_J0020" _
        & ",tb1.J0021 as tb1_J0021" _
        & ",tb1.J0024 as tb1_J0024" _
        & ",tb1.J1208 as tb1_J1208" _
        & ",tb1.J1218 as tb1_J1218" _
        & ",tb1.J2208 as tb1_J2208" _
        & ",tb1.J2218 as tb1_J2218" _
        & ",tb1.J104001 as tb1_J104001" _
        & ",tb1.J104002 as tb1_J104002" _
        & ",tb1.J104003 as tb1_J104003" _
        & ",tb1.J104004 as tb1_J104004" _
        & ",tb1.J104005 as tb1_J104005" _
        & ",tb1.J104006 as tb1_J104006" _
        & ",tb1.J104007 as tb1_J104007" _
        & ",tb1.J104008 as tb1_J104008" _
        & ",tb1.J104009 as tb1_J104009" _
        & ",tb1.J104101 as tb1_J104101" _
        & ",tb1.J104102 as tb1_J104102" _
        & ",tb1.J104103 as tb1_J104103" _
        & ",tb1.J104104 as tb1_J104104" _
        & ",tb1.J104105 as tb1_J104105" _
        & ",tb1.J104106 as tb1_J104106" _
        & ",tb1.J104107 as tb1_J104107" _
        & ",tb1.J104108 as tb1_J104108" _
        & ",tb1.J104109 as tb1_J104109" _
        & ",tb1.J104201 as tb1_J104201" _
        & ",tb1.J104202 as tb1_J104202" _
        & ",tb1.J104203 as tb1_J104203" _
        & ",tb1.J104204 as tb1_J104204" _
        & ",tb1.J104205 as tb1_J104205" _
        & ",tb1.J104206 as tb1_J104206" _
        & ",tb1.J104207 as tb1_J104207" _
        & ",tb1.J104208 as tb1_J104208" _
        & ",tb1.J104209 as tb1_J104209" _
        & ",tb1.J104401 as tb1_J104401" _
        & ",tb1.J104402 as tb1_J104402" _
        & ",tb1.J104403 as tb1_J104403" _
        & ",tb1.J104404 as tb1_J104404" _
        & ",tb1.J104405 as tb1_J104405" _
        & ",tb1.J104406 as tb1_J104406" _
        & ",tb1.J104407 as tb1_J104407" _
        & ",tb1.J104408 as tb1_J104408" _
        & ",tb1.J104409 as tb1_J104409" _
        & ",tb1.J104501 as tb1_J104501" _
        & ",tb1.J104502 as tb1_J104502" _
        & ",tb1.J104503 as tb1_J104503" _
        & ",tb1.J104504 as tb1_J104504" _
        & ",tb1.J104505 as tb1_J104505" _
        & ",tb1.J104506 as tb1_J104506" _
        & ",tb1.J104507 as tb1_J104507" _
        & ",tb1.J104508 as tb1_J104508" _
        & ",tb1.J104509 as tb1_J104509" _
        & ",tb1.J104701 as tb1_J104701" _
        & ",tb1.J104702 as tb1_J104702" _
        & ",tb1.J104703 as tb1_J104703" _
        & ",tb1.J104704 as tb1_J104704" _
        & ",tb1.J104705 as tb1_J104705" _
        & ",tb1.J104706 as tb1_J104706" _
        & ",tb1.J104707 as tb1_J104707" _
        & ",tb1.J104708 as tb1_J104708" _
        & ",tb1.J104709 as tb1_J104709" _
        & ",tb1.J204001 as tb1_J204001" _
        & ",tb1.J204002 as tb1_J204002" _
        & ",tb1.J204003 as tb1_J204003" _
        & ",tb1.J204004 as tb1_J204004" _
        & ",tb1.J204005 as tb1_J204005" _
        & ",tb1.J204006 as tb1_J204006" _
        & ",tb1.J204007 as tb1_J204007" _
        & ",tb1.J204008 as tb1_J204008" _
        & ",tb1.J204009 as tb1_J204009" _
        & ",tb1.J204101 as tb1_J204101" _
        & ",tb1.J204102 as tb1_J204102" _
        & ",tb1.J204103 as tb1_J204103" _
        & ",tb1.J204104 as tb1_J204104" _
        & ",tb1.J204105 as tb1_J204105" _
        & ",tb1.J204106 as tb1_J204106" _
        & ",tb1.J204107 as tb1_J204107" _
        & ",tb1.J204108 as tb1_J204108" _
        & ",tb1.J204109 as tb1_J204109" _
        & ",tb1.J204201 as tb1_J204201" _
        & ",tb1.J204202 as tb1_J204202" _
        & ",tb1.J204203 as tb1_J204203" _
        & ",tb1.J204204 as tb1_J204204" _
        & ",tb1.J204205 as tb1_J204205" _
        & ",tb1.J204206 as tb1_J204206" _
        & ",tb1.J204207 as tb1_J204207" _
        & ",tb1.J204208 as tb1_J204208" _
        & ",tb1.J204209 as tb1_J204209" _
        & ",tb1.J204401 as tb1_J204401" _
        & ",tb1.J204402 as tb1_J204402" _
        & ",tb1.J204403 as tb1_J204403" _
        & ",tb1.J204404 as tb1_J204404" _
        & ",tb1.J204405 as tb1_J204405" _
        & ",tb1.J204406 as tb1_J204406" _
        & ",tb1.J204407 as tb1_J204407" _
        & ",tb1.J204408 as tb1_J204408" _
        & ",tb1.J204409 as tb1_J204409" _
        & ",tb1.J204501 as tb1_J204501" _
        & ",tb1.J204502 as tb1_J204502" _
        & ",tb1.J204503 as tb1_J204503" _
        & ",tb1.J204504 as tb1_J204504" _
        & ",tb1.J204505 as tb1_J204505" _
        & ",tb1.J204506 as tb1_J204506" _
        & ",tb1.J204507 as tb1_J204507" _
        & ",tb1.J204508 as tb1_J204508" _
        & ",tb1.J204509 as tb1_J204509" _
        & ",tb1.J204701 as tb1_J204701" _
        & ",tb1.J204702 as tb1_J204702" _
        & ",tb1.J204703 as tb1_J204703" _
        & ",tb1.J204704 as tb1_J204704" _
        & ",tb1.J204705 as tb1_J204705" _
        & ",tb1.J204706 as tb1_J204706" _
        & ",tb1.J204707 as tb1_J204707" _
        & ",tb1.J204708 as tb1_J204708" _
        & ",tb1.J204709 as tb1_J204709" _
        & ",tb1.J104801 as tb1_J104801" _
        & ",tb1.J104802 as tb1_J104802" _
        & ",tb1.J104803 as tb1_J104803" _
        & ",tb1.J104804 as tb1_J104804" _
        & ",tb1.J104805 as tb1_J104805" _
        & ",tb1.J104806 as tb1_J104806" _
        & ",tb1.J104807 as tb1_J104807" _
        & ",tb1.J104808 as tb1_J104808" _
        & ",tb1.J104809 as tb1_J104809" _
        & ",tb1.J204801 as tb1_J204801" _
        & ",tb1.J204802 as tb1_J204802" _
        & ",tb1.J204803 as tb1_J204803" _
        & ",tb1.J204804 as tb1_J204804" _
        & ",tb1.J204805 as tb1_J204805" _
        & ",tb1.J204806 as tb1_J204806" _
        & ",tb1.J204807 as tb1_J204807" _
        & ",tb1.J204808 as tb1_J204808" _
        & ",tb1.J204809 as tb1_J204809" _
        & ",tb2.J3021 as tb2_J3021" _
        & ",tb2.J3031 as tb2_J3031" _
        & ",tb2.J3201 as tb2_J3201" _
        & ",tb2.J3202 as tb2_J3202" _
        & ",tb2.J3205 as tb2_J3205" _
        & ",tb2.J3211 as tb2_J3211" _
        & ",tb2.J3215 as tb2_J3215" _
        & ",tb2.J3207 as tb2_J3207" _
        & ",tb2.J4021 as tb2_J4021" _
        & ",tb2.J4031 as tb2_J4031" _
        & ",tb2.J4201 as tb2_J4201" _
        & ",tb2.J4202 as tb2_J4202" _
        & ",tb2.J4205 as tb2_J4205" _
        & ",tb2.J4211 as tb2_J4211" _
        & ",tb2.J4215 as tb2_J4215" _
        & ",tb2.J4207 as tb2_J4207" _
        & ",tb2.J5213 as tb2_J5213" _
        & ",tb2.J3212 as tb2_J3212" _
        & ",tb2.J3217 as tb2_J3217" _
        & ",tb2.J4212 as tb2_J4212" _
        & ",tb2.J4217 as tb2_J4217" _
        & ",tb2.J5212 as tb2_J5212" _
        & ",tb2.J5217 as tb2_J5217" _
        & ",tb2.J5211 as tb2_J5211" _
        & ",tb2.J5215 as tb2_J5215" _
        & ",tb2.J5218 as tb2_J5218" _
        & ",tb2.J1191 as tb2_J1191" _
        & ",tb2.J2191 as tb2_J2191" _
        & ",tb2.J3191 as tb2_J3191" _
        & ",tb2.J4191 as tb2_J4191" _
        & ",tb2.J5191 as tb2_J5191" _
        & ",tb2.J3208 as tb2_J3208" _
        & ",tb2.J3218 as tb2_J3218" _
        & ",tb2.J4208 as tb2_J4208" _
        & ",tb2.J4218 as tb2_J4218" _
        & ",tb2.J5219 as tb2_J5219" _
        & ",tb2.J5220 as tb2_J5220" _
        & ",tb2.J304001 as tb2_J304001" _
        & ",tb2.J304002 as tb2_J304002" _
        & ",tb2.J304003 as tb2_J304003" _
        & ",tb2.J304004 as tb2_J304004" _
        & ",tb2.J304005 as tb2_J304005" _
        & ",tb2.J304006 as tb2_J304006" _
        & ",tb2.J304007 as tb2_J304007" _
        & ",tb2.J304101 as tb2_J304101" _
        & ",tb2.J304102 as tb2_J304102" _
        & ",tb2.J304103 as tb2_J304103" _
        & ",tb2.J304104 as tb2_J304104" _
        & ",tb2.J304105 as tb2_J304105" _
        & ",tb2.J304106 as tb2_J304106" _
        & ",tb2.J304107 as tb2_J304107" _
        & ",tb2.J304201 as tb2_J304201" _
        & ",tb2.J304202 as tb2_J304202" _
        & ",tb2.J304203 as tb2_J304203" _
        & ",tb2.J304204 as tb2_J304204" _
        & ",tb2.J304205 as tb2_J304205" _
        & ",tb2.J304206 as tb2_J304206" _
        & ",tb2.J304207 as tb2_J304207" _
        & ",tb2.J304401 as tb2_J304401" _
        & ",tb2.J304402 as tb2_J304402" _
        & ",tb2.J304403 as tb2_J304403" _
        & ",tb2.J304404 as tb2_J304404" _
        & ",tb2.J304405 as tb2_J304405" _
        & ",tb2.J304406 as tb2_J304406" _
        & ",tb2.J304407 as tb2_J304407" _
        & ",tb2.J304501 as tb2_J304501" _
        & ",tb2.J304502 as tb2_J304502" _
        & ",tb2.J304503 as tb2_J304503" _
        & ",tb2.J304504 as tb2_J304504" _
        & ",tb2.J304505 as tb2_J304505" _
        & ",tb2.J304506 as tb2_J304506" _
        & ",tb2.J304507 as tb2_J304507" _
        & ",tb2.J304701 as tb2_J304701" _
        & ",tb2.J304702 as tb2_J304702" _
        & ",tb2.J304703 as tb2_J304703" _
        & ",tb2.J304704 as tb2_J304704" _
        & ",tb2.J304705 as tb2_J304705" _
        & ",tb2.J304706 as tb2_J304706" _
        & ",tb2.J304707 as tb2_J304707" _
        & ",tb2.J404001 as tb2_J404001" _
        & ",tb2.J404002 as tb2_J404002" _
        & ",tb2.J404003 as tb2_J404003" _
        & ",tb2.J404004 as tb2_J404004" _
        & ",tb2.J404005 as tb2_J404005" _
        & ",tb2.J404006 as tb2_J404006" _
        & ",tb2.J404007 as tb2_J404007" _
        & ",tb2.J404101 as tb2_J404101" _
        & ",tb2.J404102 as tb2_J404102" _
        & ",tb2.J404103 as tb2_J404103" _
        & ",tb2.J404104 as tb2_J404104" _
        & ",tb2.J404105 as tb2_J404105" _
        & ",tb2.J404106 as tb2_J404106" _
        & ",tb2.J404107 as tb2_J404107" _
        & ",tb2.J404201 as tb2_J404201" _
        & ",tb2.J404202 as tb2_J404202" _
        & ",tb2.J404203 as tb2_J404203" _
        & ",tb2.J404204 as tb2_J404204" _
        & ",tb2.J404205 as tb2_J404205" _
        & ",tb2.J404206 as tb2_J404206" _
        & ",tb2.J404207 as tb2_J404207" _
        & ",tb2.J404401 as tb2_J404401" _
        & ",tb2.J404402 as tb2_J404402" _
        & ",tb2.J404403 as tb2_J404403" _
        & ",tb2.J404404 as tb2_J404404" _
        & ",tb2.J404405 as tb2_J404405" _
        & ",tb2.J404406 as tb2_J404406" _
        & ",tb2.J404407 as tb2_J404407" _
        & ",tb2.J404501 as tb2_J404501" _
        & ",tb2.J404502 as tb2_J404502" _
        & ",tb2.J404503 as tb2_J404503" _
        & ",tb2.J404504 as tb2_J404504" _
        & ",tb2.J404505 as tb2_J404505" _
        & ",tb2.J404506 as tb2_J404506" _
        & ",tb2.J404507 as tb2_J404507" _
        & ",tb2.J404701 as tb2_J404701" _
        & ",tb2.J404702 as tb2_J404702" _
        & ",tb2.J404703 as tb2_J404703" _
        & ",tb2.J404704 as tb2_J404704" _
        & ",tb2.J404705 as tb2_J404705" _
        & ",tb2.J404706 as tb2_J404706" _
        & ",tb2.J404707 as tb2_J404707" _
        & ",tb2.J304801 as tb2_J304801" _
        & ",tb2.J304802 as tb2_J304802" _
        & ",tb2.J304803 as tb2_J304803" _
        & ",tb2.J304804 as tb2_J304804" _
        & ",tb2.J304805 as tb2_J304805" _
        & ",tb2.J304806 as tb2_J304806" _
        & ",tb2.J304807 as tb2_J304807" _
        & ",tb2.J404801 as tb2_J404801" _
        & ",tb2.J404802 as tb2_J404802" _
        & ",tb2.J404803 as tb2_J404803" _
        & ",tb2.J404804 as tb2_J404804" _
        & ",tb2.J404805 as tb2_J404805" _
        & ",tb2.J404806 as tb2_J404806" _
        & ",tb2.J404807 as tb2_J404807" _
        & ",gm10.GENGO as gm10_GENGO" _
        & ",to_char(to_number(to_char(tb1.J0012,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0012,'FMMM月FMDD日') as gm10_WAREKI" _
        & ",gm11.GENGO as gm11_GENGO" _
        & ",to_char(to_number(to_char(tb1.J0021,'YYYY'),'9999') - to_number(substr(gm11.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0021,'FMMM月FMDD日') as gm11_WAREKI" _
        & ",(select HNM from 保険者マスタ where " _
        & " TCD=tb1.TCD " _
        & " and " _
        & " HCD=tb1.HCD) as HNAME"
        ' Each GetWareki result has its spaces removed and is embedded as a quoted string literal,
        ' so every row carries the same value. These cover gﾈﾝﾄﾞ and each of the next five years.
        ' DateAdd moves a February 29 to February 28 in a non-leap target year.
        Sql_Select_Set = Sql_Select_Set _
              & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki" _
              & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1" _
              & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2" _
              & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3" _
              & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4" _
              & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' The same constant columns for one to five years before gﾈﾝﾄﾞ. hm1_hcd uses oldhcd when
        ' it is above 0 and hcd otherwise, zero-padded to three digits, so 5 becomes "005". The
        ' jm1 and gm1 to gm3 columns come from left joins and are null when nothing matches.
        Sql_Select_Set = Sql_Select_Set _
              & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01" _
              & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02" _
              & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03" _
              & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04" _
              & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05" _
              & ", hm1.TNM as hm1_TNM" _
              & ", hm1.HNM as hm1_HNM" _
              & ", tm1.TNM as tm1_TNM" _
              & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" _
              & ", jm1.印刷F as jm1_印刷F" _
              & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付" _
              & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間" _
              & ", gm1.GENGO as gm1_GENGO" _
              & ", gm1.SDATE as gm1_SDATE" _
              & ", gm2.GENGO as gm2_GENGO" _
              & ", gm2.SDATE as gm2_SDATE" _
              & ", gm3.GENGO as gm3_GENGO" _
              & ", gm3.SDATE as gm3_SDATE"

        ' VB's And binds tighter than Or, so the condition is "1 to 299, or 0, or 999". Matching
        ' values go back three months from gﾈﾝｹﾞﾂ and all others go back two. For example, gﾈﾝｹﾞﾂ
        ' of 2020-06-01 gives 2020-03-01 for 100 and 2020-04-01 for 300. IIf evaluates both
        ' DateAdd calls and returns Object, which is converted back to Date here.
        Dim dtDate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' dtDate is embedded using the default Date-to-String conversion, so the text of stuki
        ' follows the server's current culture.
        Sql_Select_Set = Sql_Select_Set _
              & ",'" & dtDate & "' as stuki"

        ' The GENGO joins compare 8-digit yyyyMMdd strings, which sort like dates, and pick the
        ' row whose SDATE to EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, dtDate, J0012 or J0021. If no
        ' range matches, the columns are null; if ranges overlap, rows repeat. The jm1 subquery
        ' groups on every column it selects, which removes exact duplicates. Its join also
        ' requires DIV 'J', and several distinct 状況F rows for one key each repeat the tb1 row. HCD
        ' must fall in 300 to 887 and DIV must equal 0 on top of the gikbn1 choice, so with gikbn1
        ' = 0 a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside that range returns nothing.
        Sql_Select_Set = Sql_Select_Set _
              & " from JISY07031 as tb1" _
              & " inner join JISY07032 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV" _
              & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " _
              & " hm1.HCD = tb1.HCD" _
              & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD" _
              & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'" _
              & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" _
              & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" _
              & " left join GENGO as gm3 on gm3.SDATE <= '" & dtDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtDate.ToString("yyyyMMdd") & "'" _
              & " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0012, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0012, 'YYYYMMDD')" _
              & " left join GENGO As gm11 On gm11.SDATE <= to_char(tb1.J0021, 'YYYYMMDD') AND gm11.EDATE >= to_char(tb1.J0021, 'YYYYMMDD')" _
              & " " _
              & " where" _
              & " tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
              & " and " _
              & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
              & " and " _
              & " (" _
              & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)" _
              & " or ( (select SEL from 保険者マスタ where " _
              & " TCD = tb1.TCD " _
              & " and " _
              & " HCD = tb1.HCD) " _
              & " = 1 " _
              & " and   " & gikbn1.ToString() & "= 1)" _
              & ")" _
              & " and " _
              & " tb1.HCD between 300 and 887 " _
              & " and " _
              & " tb1.DIV = 00"

        ' Rows come out in HCD order, which is the order the report receives them.
        Sql_Select_Set = Sql_Select_Set _
              & " order by tb1.hcd" _
              & ";"

    End Function

    ''' <summary>
    ''' Shows the message by writing an inline script block into the response rather than using a
    ''' server-side dialog.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        '***************************************************************
        '*　処理　：個別のメッセージボックスを表示する　　      　    　　*
        '*　引数　：PMsg - メッセージ内容                                *
        '*　戻値　：なし                                                *
        '***************************************************************
        Dim WholeMsg As String
        WholeMsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and backslashes, so each message can sit inside
        ' the single-quoted alert argument. The literal backslash-n between the two parts becomes
        ' a line break in the browser.
        WholeMsg = WholeMsg + "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        WholeMsg = WholeMsg + "<" & "/script>"
        Response.Write(WholeMsg)                    '個別のメッセージボックスを表示
    End Sub
End Class
