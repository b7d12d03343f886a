' Produces a PDF report for the user in session. On each load, Page_Load copies the parameter
' structure held in Session("Param") into the page's fields, or redirects to the login page when
' none is stored. Sql_Select_Set then reads those fields to build one SELECT that joins two data
' tables with master lookups and embeds era labels computed by ClsCommon. The result is fetched
' over ODBC, bound to the RDLC local report and rendered straight to the response as PDF. Any
' failure other than the abort raised by Response.End is shown to the browser as a JavaScript
' alert through JMsgBox, and the connection is closed on every path.
Imports System.Web.UI
Imports TALBETRA.ClsCommon

''' <summary>
''' A new instance serves each request, so the g fields hold values only for that request and are
''' filled in Page_Load before anything reads them.
''' </summary>
Public Class J060111印
    Inherits System.Web.UI.Page
    Private guserid As String                'ユーザーID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer            '都道府県番号
    ''' <summary>
    ''' It decides whether stuki is taken three or two months before gﾈﾝｹﾞﾂ. It is also the HCD the
    ''' query is limited to when gikbn1 is 0.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer              '保健者番号
    ''' <summary>
    ''' Its year and month go into gchkkey. Its full date selects the gm2 era row, and it is the
    ''' base from which sToZENGETU is counted back.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date             '年月
    ''' <summary>
    ''' Only its year goes into gchkkey. The whole date is written into the NENDO filter and the gm1
    ''' era join, and it is shifted by one to five years either way for the Wareki columns.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date             '年度
    ''' <summary>
    ''' Used here only in gchkkey; the query itself filters on the fixed value DIV = 03.
    ''' </summary>
    Private gdiv As Integer                  '区分
    Private gmenu As String                  '大項目
    ''' <summary>
    ''' Embedded as a literal in the where clause. With 0, only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    ''' qualifies. With 1, every HCD whose 保険者マスタ.SEL is 1 qualifies. Any other value satisfies
    ''' neither branch, so the query returns no rows.
    ''' </summary>
    Private gikbn1 As Integer                'ＩＦ区分（保険者マスタ抽出）
    Private gikbn2 As Integer                'ＩＦ区分（月報名称マスタ抽出）
    Private gikbn3 As Integer                'ＩＦ区分（パターンマスタ抽出）
    Private gskbn1 As String                 '作成区分（保険者マスタ抽出）
    Private gskbn2 As String                 '作成区分（月報名称マスタ抽出）
    Private gskbn3 As String                 '作成区分（パターンマスタ抽出）
    ''' <summary>
    ''' Built in Page_Load by joining the year of gﾈﾝﾄﾞ, yyyyMM of gﾈﾝｹﾞﾂ, a two-digit prefecture
    ''' number, a three-digit insurer number and a two-digit division. For example, 2020-04-01,
    ''' 2021-03, 5, 301 and 3 give "20202021030530103". The d2 and d3 formats only set a minimum
    ''' width, so larger numbers make the key longer.
    ''' </summary>
    Private gchkkey As String                '排他用キー
    ''' <summary>
    ''' Upper bound 8, so it holds nine strings, indices 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String                 '排他用キー
    ''' <summary>
    ''' Supplies GetWareki, which Sql_Select_Set uses for the era-label columns.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the object stored in Session("Param"). The g fields are copied from
    ''' it.
    ''' </summary>
    Dim pm As New Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If IsNothing(Session("Param")) = True Then
            ' Response.Redirect with a single argument ends the response, so the rest of Page_Load
            ' does not run when the session holds no parameters.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' CType throws if the session value is not a Param_Struct. This line sits outside the
            ' Try, so that exception is not turned into an alert.
            pm = CType(Session("Param"), Param_Struct)
        End If

        '----------------------------
        'セッション情報の引継
        '----------------------------
        guserid = pm.guserid
        ' These copies must come before Sql_Select_Set is called below, because it reads the g
        ' fields and not pm.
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

        'キー情報をセット（排他用）
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'レポート用のＤＢＣＯＮとの接続

        Dim sPhysicalPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        ' Created before the Try so that the Finally block can call Disconnect whatever happens
        ' inside it.
        Dim cn As New OdbcDbIf
        ' This instance is replaced by the DataSet that ExecuteSql3 returns.
        Dim ds As New DataSet("DataSet1")
        ' Carries the query's first table to the report under the name set below.
        Dim rptds As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim sSQL As String
        Dim bytes As Byte()

        ' The SQL is built outside the Try, so an exception raised while building it, for example
        ' from GetWareki, skips the Catch and Finally below.
        sSQL = Sql_Select_Set()

        Try

            ' If the connection fails, the generic Catch reports the message and Finally still
            ' calls Disconnect.
            cn.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            ' The statement holds a single SELECT, and only Tables(0) of the result is used by the
            ' report.
            ds = cn.ExecuteSql3(sSQL, -1)

            ' Reset clears the previous report definition and data sources, so the Add below does
            ' not stack a second source on the viewer.
            ReportViewer1.Reset()
            ' The report file is expected in the application's root folder, which MapPath resolves
            ' from ApplicationPath plus a slash.
            ReportViewer1.LocalReport.ReportPath = sPhysicalPath + "J060111印.rdlc"

            ' The ReportViewer matches data by name, so this must equal the dataset name inside
            ' the RDLC. The report's fields bind to the column aliases that Sql_Select_Set
            ' produces.
            rptds.Name = "DataSet1"
            ' An empty result still yields a table here, so rendering goes ahead with no rows.
            rptds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rptds)
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Microsoft.Reporting.WebForms.Warning() = Nothing
            ' Rendering to "PDF" with no device info fills the output parameters above. Only the
            ' returned bytes are used.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)
            ' The PDF replaces the normal page output: the bytes are written raw with a PDF
            ' content type.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException. The empty Catch for
            ' that type absorbs it, so a successful render does not show up as an error alert.
            Response.End()
            ds.Dispose()
            rptds = Nothing

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Reached for any failure other than the thread abort. The method name and exception
            ' message go to the browser as an alert.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path out of the Try, including the abort raised by Response.End.
            cn.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds one SELECT as a string. Rows come from JISY07011 (tb1) inner-joined to JISY07012
    ''' (tb2) on NENDO, TCD, HCD and DIV, so an insurer appears only when both tables have its row.
    ''' Insurer, prefecture, status and era lookups are left-joined, so those columns come back null
    ''' when no match exists. Literal columns carry the era labels and the start month computed in
    ''' VB. Session values are concatenated directly into the text.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""

        strSQL = "select "
        '一覧表情報（１行目）
        strSQL &= " tb1.J1021 as tb1_J1021"
        ' Each column is aliased with its table prefix, tb1_ or tb2_, so names stay distinct
        ' within the single DataTable. Renaming an alias means changing the RDLC field that binds
        ' to it.
        strSQL &= ",tb1.J1031 as tb1_J1031"
        strSQL &= ",tb1.J1201 as tb1_J1201"
        strSQL &= ",tb1.J1211 as tb1_J1211"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J2021 as tb1_J2021"
        strSQL &= ",tb1.J2031 as tb1_J2031"
        strSQL &= ",tb1.J2201 as tb1_J2201"
        strSQL &= ",tb1.J2211 as tb1_J2211"
        strSQL &= ",tb1.J1205 as tb1_J1205"
        strSQL &= ",tb1.J1215 as tb1_J1215"
        strSQL &= ",tb1.J1505 as tb1_J1505"
        strSQL &= ",tb1.J1515 as tb1_J1515"
        strSQL &= ",tb1.J1321 as tb1_J1321"
        strSQL &= ",tb1.J1331 as tb1_J1331"
        strSQL &= ",tb1.J1501 as tb1_J1501"
        strSQL &= ",tb1.J1511 as tb1_J1511"
        strSQL &= ",tb1.J2205 as tb1_J2205"
        strSQL &= ",tb1.J2215 as tb1_J2215"
        strSQL &= ",tb1.J2511 as tb1_J2511"
        strSQL &= ",tb1.J2515 as tb1_J2515"
        strSQL &= ",tb1.J2321 as tb1_J2321"
        strSQL &= ",tb1.J2331 as tb1_J2331"
        strSQL &= ",tb1.J2501 as tb1_J2501"
        strSQL &= ",tb1.J2505 as tb1_J2505"
        strSQL &= ",tb1.J1621 as tb1_J1621"
        strSQL &= ",tb1.J1631 as tb1_J1631"
        strSQL &= ",tb1.J1801 as tb1_J1801"
        strSQL &= ",tb1.J1805 as tb1_J1805"
        strSQL &= ",tb1.J1811 as tb1_J1811"
        strSQL &= ",tb1.J1815 as tb1_J1815"
        strSQL &= ",tb1.J2621 as tb1_J2621"
        strSQL &= ",tb1.J2631 as tb1_J2631"
        strSQL &= ",tb1.J2801 as tb1_J2801"
        strSQL &= ",tb1.J2805 as tb1_J2805"
        strSQL &= ",tb1.J2811 as tb1_J2811"
        strSQL &= ",tb1.J2815 as tb1_J2815"
        '健診
        strSQL &= ",tb1.J104001 as tb1_J104001"
        strSQL &= ",tb1.J104002 as tb1_J104002"
        strSQL &= ",tb1.J104003 as tb1_J104003"
        strSQL &= ",tb1.J104004 as tb1_J104004"
        strSQL &= ",tb1.J104005 as tb1_J104005"
        strSQL &= ",tb1.J104006 as tb1_J104006"
        strSQL &= ",tb1.J104007 as tb1_J104007"
        strSQL &= ",tb1.J104008 as tb1_J104008"
        strSQL &= ",tb1.J104009 as tb1_J104009"
        strSQL &= ",tb1.J104101 as tb1_J104101"
        strSQL &= ",tb1.J104102 as tb1_J104102"
        strSQL &= ",tb1.J104103 as tb1_J104103"
        strSQL &= ",tb1.J104104 as tb1_J104104"
        strSQL &= ",tb1.J104105 as tb1_J104105"
        strSQL &= ",tb1.J104106 as tb1_J104106"
        strSQL &= ",tb1.J104107 as tb1_J104107"
        strSQL &= ",tb1.J104108 as tb1_J104108"
        strSQL &= ",tb1.J104109 as tb1_J104109"
        strSQL &= ",tb1.J104401 as tb1_J104401"
        strSQL &= ",tb1.J104402 as tb1_J104402"
        strSQL &= ",tb1.J104403 as tb1_J104403"
        strSQL &= ",tb1.J104404 as tb1_J104404"
        strSQL &= ",tb1.J104405 as tb1_J104405"
        strSQL &= ",tb1.J104406 as tb1_J104406"
        strSQL &= ",tb1.J104407 as tb1_J104407"
        strSQL &= ",tb1.J104408 as tb1_J104408"
        strSQL &= ",tb1.J104409 as tb1_J104409"
        strSQL &= ",tb1.J104501 as tb1_J104501"
        strSQL &= ",tb1.J104502 as tb1_J104502"
        strSQL &= ",tb1.J104503 as tb1_J104503"
        strSQL &= ",tb1.J104504 as tb1_J104504"
        strSQL &= ",tb1.J104505 as tb1_J104505"
        strSQL &= ",tb1.J104506 as tb1_J104506"
        strSQL &= ",tb1.J104507 as tb1_J104507"
        strSQL &= ",tb1.J104508 as tb1_J104508"
        strSQL &= ",tb1.J104509 as tb1_J104509"
        strSQL &= ",tb1.J204001 as tb1_J204001"
        strSQL &= ",tb1.J204002 as tb1_J204002"
        strSQL &= ",tb1.J204003 as tb1_J204003"
        strSQL &= ",tb1.J204004 as tb1_J204004"
        strSQL &= ",tb1.J204005 as tb1_J204005"
        strSQL &= ",tb1.J204006 as tb1_J204006"
        strSQL &= ",tb1.J204007 as tb1_J204007"
        strSQL &= ",tb1.J204008 as tb1_J204008"
        strSQL &= ",tb1.J204009 as tb1_J204009"
        strSQL &= ",tb1.J204101 as tb1_J204101"
        strSQL &= ",tb1.J204102 as tb1_J204102"
        strSQL &= ",tb1.J204103 as tb1_J204103"
        strSQL &= ",tb1.J204104 as tb1_J204104"
        strSQL &= ",tb1.J204105 as tb1_J204105"
        strSQL &= ",tb1.J204106 as tb1_J204106"
        strSQL &= ",tb1.J204107 as tb1_J204107"
        strSQL &= ",tb1.J204108 as tb1_J204108"
        strSQL &= ",tb1.J204109 as tb1_J204109"
        strSQL &= ",tb1.J204401 as tb1_J204401"
        strSQL &= ",tb1.J204402 as tb1_J204402"
        strSQL &= ",tb1.J204403 as tb1_J204403"
        strSQL &= ",tb1.J204404 as tb1_J204404"
        strSQL &= ",tb1.J204405 as tb1_J204405"
        strSQL &= ",tb1.J204406 as tb1_J204406"
        strSQL &= ",tb1.J204407 as tb1_J204407"
        strSQL &= ",tb1.J204408 as tb1_J204408"
        strSQL &= ",tb1.J204409 as tb1_J204409"
        '後期
        strSQL &= ",tb1.J134101 as tb1_J134101"
        strSQL &= ",tb1.J134102 as tb1_J134102"
        strSQL &= ",tb1.J134103 as tb1_J134103"
        strSQL &= ",tb1.J134104 as tb1_J134104"
        strSQL &= ",tb1.J134105 as tb1_J134105"
        strSQL &= ",tb1.J134106 as tb1_J134106"
        strSQL &= ",tb1.J134107 as tb1_J134107"
        strSQL &= ",tb1.J134108 as tb1_J134108"
        strSQL &= ",tb1.J134109 as tb1_J134109"
        strSQL &= ",tb1.J134501 as tb1_J134501"
        strSQL &= ",tb1.J134502 as tb1_J134502"
        strSQL &= ",tb1.J134503 as tb1_J134503"
        strSQL &= ",tb1.J134504 as tb1_J134504"
        strSQL &= ",tb1.J134505 as tb1_J134505"
        strSQL &= ",tb1.J134506 as tb1_J134506"
        strSQL &= ",tb1.J134507 as tb1_J134507"
        strSQL &= ",tb1.J134508 as tb1_J134508"
        strSQL &= ",tb1.J134509 as tb1_J134509"
        strSQL &= ",tb1.J204501 as tb1_J204501"
        strSQL &= ",tb1.J204502 as tb1_J204502"
        strSQL &= ",tb1.J204503 as tb1_J204503"
        strSQL &= ",tb1.J204504 as tb1_J204504"
        strSQL &= ",tb1.J204505 as tb1_J204505"
        strSQL &= ",tb1.J204506 as tb1_J204506"
        strSQL &= ",tb1.J204507 as tb1_J204507"
        strSQL &= ",tb1.J204508 as tb1_J204508"
        strSQL &= ",tb1.J204509 as tb1_J204509"
        '介護
        strSQL &= ",tb1.J234101 as tb1_J234101"
        strSQL &= ",tb1.J234102 as tb1_J234102"
        strSQL &= ",tb1.J234103 as tb1_J234103"
        strSQL &= ",tb1.J234104 as tb1_J234104"
        strSQL &= ",tb1.J234105 as tb1_J234105"
        strSQL &= ",tb1.J234106 as tb1_J234106"
        strSQL &= ",tb1.J234107 as tb1_J234107"
        strSQL &= ",tb1.J234108 as tb1_J234108"
        strSQL &= ",tb1.J234109 as tb1_J234109"
        strSQL &= ",tb1.J234501 as tb1_J234501"
        strSQL &= ",tb1.J234502 as tb1_J234502"
        strSQL &= ",tb1.J234503 as tb1_J234503"
        strSQL &= ",tb1.J234504 as tb1_J234504"
        strSQL &= ",tb1.J234505 as tb1_J234505"
        strSQL &= ",tb1.J234506 as tb1_J234506"
        strSQL &= ",tb1.J234507 as tb1_J234507"
        strSQL &= ",tb1.J234508 as tb1_J234508"
        strSQL &= ",tb1.J234509 as tb1_J234509"
        strSQL &= ",tb1.J164101 as tb1_J164101"
        strSQL &= ",tb1.J164102 as tb1_J164102"
        strSQL &= ",tb1.J164103 as tb1_J164103"
        strSQL &= ",tb1.J164104 as tb1_J164104"
        strSQL &= ",tb1.J164105 as tb1_J164105"
        strSQL &= ",tb1.J164106 as tb1_J164106"
        strSQL &= ",tb1.J164107 as tb1_J164107"
        strSQL &= ",tb1.J164108 as tb1_J164108"
        strSQL &= ",tb1.J164109 as tb1_J164109"
        strSQL &= ",tb1.J164501 as tb1_J164501"
        strSQL &= ",tb1.J164502 as tb1_J164502"
        strSQL &= ",tb1.J164503 as tb1_J164503"
        strSQL &= ",tb1.J164504 as tb1_J164504"
        strSQL &= ",tb1.J164505 as tb1_J164505"
        strSQL &= ",tb1.J164506 as tb1_J164506"
        strSQL &= ",tb1.J164507 as tb1_J164507"
        strSQL &= ",tb1.J164508 as tb1_J164508"
        strSQL &= ",tb1.J164509 as tb1_J164509"
        strSQL &= ",tb1.J264101 as tb1_J264101"
        strSQL &= ",tb1.J264102 as tb1_J264102"
        strSQL &= ",tb1.J264103 as tb1_J264103"
        strSQL &= ",tb1.J264104 as tb1_J264104"
        strSQL &= ",tb1.J264105 as tb1_J264105"
        strSQL &= ",tb1.J264106 as tb1_J264106"
        strSQL &= ",tb1.J264107 as tb1_J264107"
        strSQL &= ",tb1.J264108 as tb1_J264108"
        strSQL &= ",tb1.J264109 as tb1_J264109"
        strSQL &= ",tb1.J264501 as tb1_J264501"
        strSQL &= ",tb1.J264502 as tb1_J264502"
        strSQL &= ",tb1.J264503 as tb1_J264503"
        strSQL &= ",tb1.J264504 as tb1_J264504"
        strSQL &= ",tb1.J264505 as tb1_J264505"
        strSQL &= ",tb1.J264506 as tb1_J264506"
        strSQL &= ",tb1.J264507 as tb1_J264507"
        strSQL &= ",tb1.J264508 as tb1_J264508"
        strSQL &= ",tb1.J264509 as tb1_J264509"
        '一覧表情報（２行目）
        strSQL &= ",tb2.J3021 as tb2_J3021"
        strSQL &= ",tb2.J3031 as tb2_J3031"
        strSQL &= ",tb2.J3201 as tb2_J3201"
        strSQL &= ",tb2.J1191 as tb2_J1191"
        strSQL &= ",tb2.J2191 as tb2_J2191"
        strSQL &= ",tb2.J3191 as tb2_J3191"
        strSQL &= ",tb2.J4191 as tb2_J4191"
        strSQL &= ",tb2.J5191 as tb2_J5191"
        strSQL &= ",tb2.J3331 as tb2_J3331"
        strSQL &= ",tb2.J3321 as tb2_J3321"
        strSQL &= ",tb2.J3205 as tb2_J3205"
        strSQL &= ",tb2.J3501 as tb2_J3501"
        strSQL &= ",tb2.J3505 as tb2_J3505"
        strSQL &= ",tb2.J3211 as tb2_J3211"
        strSQL &= ",tb2.J3215 as tb2_J3215"
        strSQL &= ",tb2.J3511 as tb2_J3511"
        strSQL &= ",tb2.J3515 as tb2_J3515"
        strSQL &= ",tb2.J4021 as tb2_J4021"
        strSQL &= ",tb2.J4321 as tb2_J4321"
        strSQL &= ",tb2.J4031 as tb2_J4031"
        strSQL &= ",tb2.J4331 as tb2_J4331"
        strSQL &= ",tb2.J4201 as tb2_J4201"
        strSQL &= ",tb2.J4205 as tb2_J4205"
        strSQL &= ",tb2.J4501 as tb2_J4501"
        strSQL &= ",tb2.J4505 as tb2_J4505"
        strSQL &= ",tb2.J4211 as tb2_J4211"
        strSQL &= ",tb2.J4215 as tb2_J4215"
        strSQL &= ",tb2.J4511 as tb2_J4511"
        strSQL &= ",tb2.J4515 as tb2_J4515"
        strSQL &= ",tb2.J5211 as tb2_J5211"
        strSQL &= ",tb2.J5215 as tb2_J5215"
        strSQL &= ",tb2.J5515 as tb2_J5515"
        strSQL &= ",tb2.J5511 as tb2_J5511"
        strSQL &= ",tb2.J1491 as tb2_J1491"
        strSQL &= ",tb2.J2491 as tb2_J2491"
        strSQL &= ",tb2.J3491 as tb2_J3491"
        strSQL &= ",tb2.J4491 as tb2_J4491"
        strSQL &= ",tb2.J5491 as tb2_J5491"
        strSQL &= ",tb2.J3621 as tb2_J3621"
        strSQL &= ",tb2.J3631 as tb2_J3631"
        strSQL &= ",tb2.J3801 as tb2_J3801"
        strSQL &= ",tb2.J3805 as tb2_J3805"
        strSQL &= ",tb2.J3811 as tb2_J3811"
        strSQL &= ",tb2.J3815 as tb2_J3815"
        strSQL &= ",tb2.J4621 as tb2_J4621"
        strSQL &= ",tb2.J4631 as tb2_J4631"
        strSQL &= ",tb2.J4801 as tb2_J4801"
        strSQL &= ",tb2.J4805 as tb2_J4805"
        strSQL &= ",tb2.J4811 as tb2_J4811"
        strSQL &= ",tb2.J4815 as tb2_J4815"
        strSQL &= ",tb2.J5811 as tb2_J5811"
        strSQL &= ",tb2.J5815 as tb2_J5815"
        strSQL &= ",tb2.J1791 as tb2_J1791"
        strSQL &= ",tb2.J2791 as tb2_J2791"
        strSQL &= ",tb2.J3791 as tb2_J3791"
        strSQL &= ",tb2.J4791 as tb2_J4791"
        strSQL &= ",tb2.J5791 as tb2_J5791"
        '健診
        strSQL &= ",tb2.J304001 as tb2_J304001"
        strSQL &= ",tb2.J304002 as tb2_J304002"
        strSQL &= ",tb2.J304003 as tb2_J304003"
        strSQL &= ",tb2.J304004 as tb2_J304004"
        strSQL &= ",tb2.J304005 as tb2_J304005"
        strSQL &= ",tb2.J304006 as tb2_J304006"
        strSQL &= ",tb2.J304007 as tb2_J304007"
        strSQL &= ",tb2.J304101 as tb2_J304101"
        strSQL &= ",tb2.J304102 as tb2_J304102"
        strSQL &= ",tb2.J304103 as tb2_J304103"
        strSQL &= ",tb2.J304104 as tb2_J304104"
        strSQL &= ",tb2.J304105 as tb2_J304105"
        strSQL &= ",tb2.J304106 as tb2_J304106"
        strSQL &= ",tb2.J304107 as tb2_J304107"
        strSQL &= ",tb2.J304401 as tb2_J304401"
        strSQL &= ",tb2.J304402 as tb2_J304402"
        strSQL &= ",tb2.J304403 as tb2_J304403"
        strSQL &= ",tb2.J304404 as tb2_J304404"
        strSQL &= ",tb2.J304405 as tb2_J304405"
        strSQL &= ",tb2.J304406 as tb2_J304406"
        strSQL &= ",tb2.J304407 as tb2_J304407"
        strSQL &= ",tb2.J404001 as tb2_J404001"
        strSQL &= ",tb2.J404002 as tb2_J404002"
        strSQL &= ",tb2.J404003 as tb2_J404003"
        strSQL &= ",tb2.J404004 as tb2_J404004"
        strSQL &= ",tb2.J404005 as tb2_J404005"
        strSQL &= ",tb2.J404006 as tb2_J404006"
        strSQL &= ",tb2.J404007 as tb2_J404007"
        strSQL &= ",tb2.J404401 as tb2_J404401"
        strSQL &= ",tb2.J404402 as tb2_J404402"
        strSQL &= ",tb2.J404403 as tb2_J404403"
        strSQL &= ",tb2.J404404 as tb2_J404404"
        strSQL &= ",tb2.J404405 as tb2_J404405"
        strSQL &= ",tb2.J404406 as tb2_J404406"
        strSQL &= ",tb2.J404407 as tb2_J404407"
        '後期
        strSQL &= ",tb2.J304501 as tb2_J304501"
        strSQL &= ",tb2.J304502 as tb2_J304502"
        strSQL &= ",tb2.J304503 as tb2_J304503"
        strSQL &= ",tb2.J304504 as tb2_J304504"
        strSQL &= ",tb2.J304505 as tb2_J304505"
        strSQL &= ",tb2.J304506 as tb2_J304506"
        strSQL &= ",tb2.J304507 as tb2_J304507"
        strSQL &= ",tb2.J334101 as tb2_J334101"
        strSQL &= ",tb2.J334102 as tb2_J334102"
        strSQL &= ",tb2.J334103 as tb2_J334103"
        strSQL &= ",tb2.J334104 as tb2_J334104"
        strSQL &= ",tb2.J334105 as tb2_J334105"
        strSQL &= ",tb2.J334106 as tb2_J334106"
        strSQL &= ",tb2.J334107 as tb2_J334107"
        strSQL &= ",tb2.J334501 as tb2_J334501"
        strSQL &= ",tb2.J334502 as tb2_J334502"
        strSQL &= ",tb2.J334503 as tb2_J334503"
        strSQL &= ",tb2.J334504 as tb2_J334504"
        strSQL &= ",tb2.J334505 as tb2_J334505"
        strSQL &= ",tb2.J334506 as tb2_J334506"
        strSQL &= ",tb2.J334507 as tb2_J334507"
        strSQL &= ",tb2.J404101 as tb2_J404101"
        strSQL &= ",tb2.J404102 as tb2_J404102"
        strSQL &= ",tb2.J404103 as tb2_J404103"
        strSQL &= ",tb2.J404104 as tb2_J404104"
        strSQL &= ",tb2.J404105 as tb2_J404105"
        strSQL &= ",tb2.J404106 as tb2_J404106"
        strSQL &= ",tb2.J404107 as tb2_J404107"
        strSQL &= ",tb2.J404501 as tb2_J404501"
        strSQL &= ",tb2.J404502 as tb2_J404502"
        strSQL &= ",tb2.J404503 as tb2_J404503"
        strSQL &= ",tb2.J404504 as tb2_J404504"
        strSQL &= ",tb2.J404505 as tb2_J404505"
        strSQL &= ",tb2.J404506 as tb2_J404506"
        strSQL &= ",tb2.J404507 as tb2_J404507"
        '介護
        strSQL &= ",tb2.J434101 as tb2_J434101"
        strSQL &= ",tb2.J434102 as tb2_J434102"
        strSQL &= ",tb2.J434103 as tb2_J434103"
        strSQL &= ",tb2.J434104 as tb2_J434104"
        strSQL &= ",tb2.J434105 as tb2_J434105"
        strSQL &= ",tb2.J434106 as tb2_J434106"
        strSQL &= ",tb2.J434107 as tb2_J434107"
        strSQL &= ",tb2.J434501 as tb2_J434501"
        strSQL &= ",tb2.J434502 as tb2_J434502"
        strSQL &= ",tb2.J434503 as tb2_J434503"
        strSQL &= ",tb2.J434504 as tb2_J434504"
        strSQL &= ",tb2.J434505 as tb2_J434505"
        strSQL &= ",tb2.J434506 as tb2_J434506"
        strSQL &= ",tb2.J434507 as tb2_J434507"
        strSQL &= ",tb2.J364101 as tb2_J364101"
        strSQL &= ",tb2.J364102 as tb2_J364102"
        strSQL &= ",tb2.J364103 as tb2_J364103"
        strSQL &= ",tb2.J364104 as tb2_J364104"
        strSQL &= ",tb2.J364105 as tb2_J364105"
        strSQL &= ",tb2.J364106 as tb2_J364106"
        strSQL &= ",tb2.J364107 as tb2_J364107"
        strSQL &= ",tb2.J364501 as tb2_J364501"
        strSQL &= ",tb2.J364502 as tb2_J364502"
        strSQL &= ",tb2.J364503 as tb2_J364503"
        strSQL &= ",tb2.J364504 as tb2_J364504"
        strSQL &= ",tb2.J364505 as tb2_J364505"
        strSQL &= ",tb2.J364506 as tb2_J364506"
        strSQL &= ",tb2.J364507 as tb2_J364507"
        strSQL &= ",tb2.J464101 as tb2_J464101"
        strSQL &= ",tb2.J464102 as tb2_J464102"
        strSQL &= ",tb2.J464103 as tb2_J464103"
        strSQL &= ",tb2.J464104 as tb2_J464104"
        strSQL &= ",tb2.J464105 as tb2_J464105"
        strSQL &= ",tb2.J464106 as tb2_J464106"
        strSQL &= ",tb2.J464107 as tb2_J464107"
        strSQL &= ",tb2.J464501 as tb2_J464501"
        strSQL &= ",tb2.J464502 as tb2_J464502"
        strSQL &= ",tb2.J464503 as tb2_J464503"
        strSQL &= ",tb2.J464504 as tb2_J464504"
        strSQL &= ",tb2.J464505 as tb2_J464505"
        strSQL &= ",tb2.J464506 as tb2_J464506"
        strSQL &= ",tb2.J464507 as tb2_J464507"

        '保険者名
        strSQL &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as HNAME"
        '年月をセット
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Each Wareki column is GetWareki's text with spaces removed, quoted as a string literal.
        ' Wareki uses gﾈﾝﾄﾞ, and Wareki1 to Wareki5 use one to five years later. For gﾈﾝﾄﾞ
        ' 2020-04-01, Wareki3 comes from 2023-04-01. DateAdd moves a 29 February to 28 February in
        ' a non-leap year.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' Wareki01 to Wareki05 count back one to five years, so for 2020-04-01, Wareki02 comes
        ' from 2018-04-01.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        '保険者マスタのHNMを返す
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"

        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is greater than zero, otherwise hcd, formatted to three digits with
        ' FM000. For example, oldhcd 0 and hcd 45 give '045', and oldhcd 12 gives '012'. A null
        ' oldhcd fails the comparison, so hcd is used.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '状況
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as HH24:MI:SS text rather than as a time value.
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        'ヘッダー用の年月（元号を抽出）
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"

        '診療報酬支払の場合、最も古い月を開始月とする

        Dim sToZENGETU As Date
        ' VB's And binds tighter than Or, so the test is (1 to 299) or 0 or 999. For example,
        ' insurer 150 with gﾈﾝｹﾞﾂ 2021-03-01 gives 2020-12-01, while insurer 400 gives 2021-01-01.
        ' IIf evaluates both DateAdd calls and returns an Object that is converted back to Date.
        sToZENGETU = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Concatenating a Date uses the server culture's short date format, and a midnight time is
        ' left out. The stuki text therefore depends on the culture settings.
        strSQL &= ",'" & sToZENGETU & "' as stuki"


        ' tb1 drives the row set. Its filters come in the where clause below.
        strSQL &= " from JISY07011 as tb1"
        ' With an inner join, a tb1 row without a matching tb2 row on all four keys is dropped
        ' from the report.
        strSQL &= " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and " & _
        "tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        ' If the master holds more than one row for a TCD/HCD pair, each tb1 row is repeated once
        ' per match.
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & _
        " hm1.HCD = tb1.HCD"
        '都道府県ﾏｽﾀ
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"


        ' Grouping by every selected column makes the subquery return distinct rows. Only rows
        ' with DIV 'J' join. If one key has several distinct status rows, the tb1 row still
        ' appears once for each of them.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 " & _
        "from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on " & _
        "jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        'ヘッダー用の年月（元号を抽出）
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" & _
                  " AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' The yyyyMMdd text is compared with SDATE and EDATE. Because the format is fixed-width,
        ' ordering by text matches ordering by date.
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" & _
                  " AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Uses the same start month that is sent as stuki, so the era shown for it stays
        ' consistent with that value.
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & sToZENGETU.ToString("yyyyMMdd") & "'" & _
                  " AND gm3.EDATE >= '" & sToZENGETU.ToString("yyyyMMdd") & "'"


        ' NENDO is compared with gﾈﾝﾄﾞ converted by the server culture, like stuki. gikbn1 is
        ' inlined, so the database sees 0 = 0 or 1 = 1 and picks a branch. With gikbn1 0 and
        ' insurer 350, only HCD 350 qualifies. With 1, every insurer whose SEL is 1 qualifies,
        ' whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is. In both cases HCD must also lie between 300 and 887. The SEL
        ' subquery must return at most one row per pair.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & _
                  "and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" & _
                  " and   tb1.DIV = 03 " & _
                  " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) " & _
                  "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & _
                  "  and  tb1.HCD between 300 and 887"

        ' Rows reach the report in ascending insurer number.
        strSQL &= " order by tb1.hcd"

        ' The terminating semicolon is part of the text passed to ExecuteSql3.
        strSQL &= ";"

        Return strSQL

    End Function

    ''' <summary>
    ''' In VB "\n" stays a backslash followed by n, and the browser's JavaScript reads it as a line
    ''' break between the two parts. Both texts are JavaScript-encoded between single quotes.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Called only from Page_Load's Catch. The script goes into the response body through
        ' Response.Write, not through the page's control tree.
        Dim sMsg As String = "<script language=javascript>"
        sMsg &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        sMsg &= "</script>"
        ' Written during Page_Load, this text goes out ahead of the page markup that renders
        ' afterwards.
        Response.Write(sMsg)
    End Sub
End Class
