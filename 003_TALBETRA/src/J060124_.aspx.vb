' Renders one PDF report for the session's fiscal year and prefecture. Page_Load needs the shared
' parameter structure in Session and copies its values into page fields. It then gets a query from
' Sql_Select_Set, runs it over ODBC and binds the first result table to a local report under the
' name DataSet1. Finally it writes the rendered PDF bytes as the whole response. Sql_Select_Set
' joins two yearly tables with master, status and era tables, and adds constant columns computed
' in VB, so each row carries everything the report prints. Failures other than thread aborts
' become a browser alert through JMsgBox, and the ODBC connection is closed in Finally.
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports System.Threading

Partial Public Class J060124印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each of these fields is filled from the session parameter structure at the start of every
    ''' Page_Load, and Sql_Select_Set reads them, so the query can only be built after that copy.
    ''' </summary>
    Private guserid As String                                   'ユーザーID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                           '東北局：01 関東局：02 中央局：03 近畿局：06 四国局：08 九州局：09
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                             '保険者番号下３桁
    Private gﾈﾝｹﾞﾂ As Date                                      '処理年月
    Private gﾈﾝﾄﾞ As Date                                       '処理年度
    Private gdiv As Integer                                     '1:本人2:家族
    Private gmenu As String

    ''' <summary>
    ''' In the query, gikbn1 works as a selection switch rather than a drive setting (see the WHERE
    ''' clause in Sql_Select_Set).
    ''' </summary>
    Private gikbn1 As Integer                                   'インストールドライブ設定
    Private gikbn2 As Integer                                   '土台保険者対象
    Private gikbn3 As Integer                                   '土台職員共済対象
    Private gskbn1 As String                                    '一括保険者抽出用 timestamp
    Private gskbn2 As String                                    '一括土台保険者抽出用 timestamp
    Private gskbn3 As String                                    '一括土台職員共済抽出用 timestamp

    Private gchkkey As String
    Private gupdchk(8) As String

    ''' <summary>
    ''' cm supplies GetWarekiR to the query builder; pm starts as an empty structure and is replaced
    ''' by the Session("Param") object on each load.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' Builds the query from the session values, renders the report to PDF and streams it; nothing
    ''' is written to the response except the PDF or an alert script.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        '共通パラメータセット
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response by raising
            ' ThreadAbortException, so the copying below is not reached when the session has no
            ' parameters.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '共通パラメータセット
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu

        gikbn1 = pm.gikbn1                                  'インストールドライブ設定
        gikbn2 = pm.gikbn2                                  '土台保険者対象
        gikbn3 = pm.gikbn3                                  '土台職員共済対象
        gskbn1 = pm.gskbn1                                  '一括保険者抽出用 timestamp
        gskbn2 = pm.gskbn2                                  '一括土台保険者抽出用 timestamp
        gskbn3 = pm.gskbn3                                  '一括土台職員共済抽出用 timestamp

        ' Fixed-width concatenation of the year of gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ as yyyyMM, a two-digit prefecture
        ' code, a three-digit insurer number and a two-digit gdiv; for example 2023, 2024-03, 2, 5
        ' and 1 give "20232024030200501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim path As String
        Dim ODBCCtl As OdbcDbIf
        Dim Ds As DataSet
        Dim bin() As Byte
        Dim ReportDS As ReportDataSource
        Dim strSql As String

        ' MapPath of the application path plus a slash gives the physical root folder, so the
        ' .rdlc file is looked up in the application's root directory.
        path = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ODBCCtl = New OdbcDbIf
        Ds = New DataSet("DataSet1")
        ReportDS = New ReportDataSource

        '帳票抽出＆セット
        strSql = Sql_Select_Set()
        Try

            '接続文字列はこちらのクラス内で組み立てる
            ODBCCtl.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only the first table of the returned DataSet is bound below, so the query must stay
            ' a single SELECT.
            Ds = ODBCCtl.ExecuteSql3(strSql, -1)

            ' Reset clears any report definition and data sources left on the viewer before the
            ' path and the one data source are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = path & "J060124印.rdlc"
            ' The name must match the dataset name declared inside J060124印.rdlc, or the report
            ' cannot find its fields.
            ReportDS.Name = "DataSet1"
            ReportDS.Value = Ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(ReportDS)

            ' The Nothing arguments leave device info and the out parameters unused; the return
            ' value is the complete PDF as a byte array.
            bin = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bin)

            Ds.Dispose()

            ReportDS = Nothing

            ' Response.End raises ThreadAbortException to stop further page processing; the empty
            ' handler below catches it ahead of the general handler, so a normal finish is not
            ' shown as an error.
            Response.End()

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception

            ' Any other failure in connecting, querying or rendering is shown to the browser as an
            ' alert headed with the method name.
            JMsgBox("Page_Load", ex.Message)

        Finally
            ' Runs on success, on thread abort and on error alike, so the connection opened above
            ' is closed on every path out of the Try.
            ODBCCtl.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the whole report query as one string from the page fields. Columns of tb1 and tb2 are
    ''' aliased with a table prefix so the report fields keep distinct names, and values computed in
    ''' VB are embedded as quoted constants that repeat on every row.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim str As String = ""

        '帳票データ取得Select文　作成
        str = ""
        str = "select "
        str = str & " tb1.NENDO as tb1_NENDO"
        str = str & ",tb1.TCD as tb1_TCD"
        str = str & ",tb1.HCD as tb1_HCD"
        str = str & ",tb1.J2021 as tb1_J2021"
        str = str & ",tb1.J2031 as tb1_J2031"
        str = str & ",tb1.J2201 as tb1_J2201"
        str = str & ",tb1.J2211 as tb1_J2211"
        str = str & ",tb1.J2205 as tb1_J2205"
        str = str & ",tb1.J2215 as tb1_J2215"
        str = str & ",tb1.J2511 as tb1_J2511"
        str = str & ",tb1.J2515 as tb1_J2515"
        str = str & ",tb1.J2321 as tb1_J2321"
        str = str & ",tb1.J2331 as tb1_J2331"
        str = str & ",tb1.J2501 as tb1_J2501"
        str = str & ",tb1.J2505 as tb1_J2505"
        str = str & ",tb1.J2621 as tb1_J2621"
        str = str & ",tb1.J2631 as tb1_J2631"
        str = str & ",tb1.J2801 as tb1_J2801"
        str = str & ",tb1.J2805 as tb1_J2805"
        str = str & ",tb1.J2811 as tb1_J2811"
        str = str & ",tb1.J2815 as tb1_J2815"
        str = str & ",tb1.J204001 as tb1_J204001"
        str = str & ",tb1.J204002 as tb1_J204002"
        str = str & ",tb1.J204003 as tb1_J204003"
        str = str & ",tb1.J204004 as tb1_J204004"
        str = str & ",tb1.J204005 as tb1_J204005"
        str = str & ",tb1.J204006 as tb1_J204006"
        str = str & ",tb1.J204007 as tb1_J204007"
        str = str & ",tb1.J204101 as tb1_J204101"
        str = str & ",tb1.J204102 as tb1_J204102"
        str = str & ",tb1.J204103 as tb1_J204103"
        str = str & ",tb1.J204104 as tb1_J204104"
        str = str & ",tb1.J204105 as tb1_J204105"
        str = str & ",tb1.J204106 as tb1_J204106"
        str = str & ",tb1.J204107 as tb1_J204107"
        str = str & ",tb1.J204401 as tb1_J204401"
        str = str & ",tb1.J204402 as tb1_J204402"
        str = str & ",tb1.J204403 as tb1_J204403"
        str = str & ",tb1.J204404 as tb1_J204404"
        str = str & ",tb1.J204405 as tb1_J204405"
        str = str & ",tb1.J204406 as tb1_J204406"
        str = str & ",tb1.J204407 as tb1_J204407"
        str = str & ",tb1.J204501 as tb1_J204501"
        str = str & ",tb1.J204502 as tb1_J204502"
        str = str & ",tb1.J204503 as tb1_J204503"
        str = str & ",tb1.J204504 as tb1_J204504"
        str = str & ",tb1.J204505 as tb1_J204505"
        str = str & ",tb1.J204506 as tb1_J204506"
        str = str & ",tb1.J204507 as tb1_J204507"
        str = str & ",tb1.J234101 as tb1_J234101"
        str = str & ",tb1.J234102 as tb1_J234102"
        str = str & ",tb1.J234103 as tb1_J234103"
        str = str & ",tb1.J234104 as tb1_J234104"
        str = str & ",tb1.J234105 as tb1_J234105"
        str = str & ",tb1.J234106 as tb1_J234106"
        str = str & ",tb1.J234107 as tb1_J234107"
        str = str & ",tb1.J234501 as tb1_J234501"
        str = str & ",tb1.J234502 as tb1_J234502"
        str = str & ",tb1.J234503 as tb1_J234503"
        str = str & ",tb1.J234504 as tb1_J234504"
        str = str & ",tb1.J234505 as tb1_J234505"
        str = str & ",tb1.J234506 as tb1_J234506"
        str = str & ",tb1.J234507 as tb1_J234507"
        str = str & ",tb1.J264101 as tb1_J264101"
        str = str & ",tb1.J264102 as tb1_J264102"
        str = str & ",tb1.J264103 as tb1_J264103"
        str = str & ",tb1.J264104 as tb1_J264104"
        str = str & ",tb1.J264105 as tb1_J264105"
        str = str & ",tb1.J264106 as tb1_J264106"
        str = str & ",tb1.J264107 as tb1_J264107"
        str = str & ",tb1.J264501 as tb1_J264501"
        str = str & ",tb1.J264502 as tb1_J264502"
        str = str & ",tb1.J264503 as tb1_J264503"
        str = str & ",tb1.J264504 as tb1_J264504"
        str = str & ",tb1.J264505 as tb1_J264505"
        str = str & ",tb1.J264506 as tb1_J264506"
        str = str & ",tb1.J264507 as tb1_J264507"

        str = str & ",tb2.J3021 as tb2_J3021"
        str = str & ",tb2.J3031 as tb2_J3031"
        str = str & ",tb2.J3201 as tb2_J3201"
        str = str & ",tb2.J2191 as tb2_J2191"
        str = str & ",tb2.J3191 as tb2_J3191"
        str = str & ",tb2.J5191 as tb2_J5191"
        str = str & ",tb2.J3331 as tb2_J3331"
        str = str & ",tb2.J3321 as tb2_J3321"
        str = str & ",tb2.J3205 as tb2_J3205"
        str = str & ",tb2.J3501 as tb2_J3501"
        str = str & ",tb2.J3505 as tb2_J3505"
        str = str & ",tb2.J3211 as tb2_J3211"
        str = str & ",tb2.J3215 as tb2_J3215"
        str = str & ",tb2.J3511 as tb2_J3511"
        str = str & ",tb2.J3515 as tb2_J3515"
        str = str & ",tb2.J5211 as tb2_J5211"
        str = str & ",tb2.J5215 as tb2_J5215"
        str = str & ",tb2.J5515 as tb2_J5515"
        str = str & ",tb2.J5511 as tb2_J5511"
        str = str & ",tb2.J2491 as tb2_J2491"
        str = str & ",tb2.J3491 as tb2_J3491"
        str = str & ",tb2.J5491 as tb2_J5491"
        str = str & ",tb2.J3621 as tb2_J3621"
        str = str & ",tb2.J3631 as tb2_J3631"
        str = str & ",tb2.J3801 as tb2_J3801"
        str = str & ",tb2.J3805 as tb2_J3805"
        str = str & ",tb2.J3811 as tb2_J3811"
        str = str & ",tb2.J3815 as tb2_J3815"
        str = str & ",tb2.J5811 as tb2_J5811"
        str = str & ",tb2.J5815 as tb2_J5815"
        str = str & ",tb2.J2791 as tb2_J2791"
        str = str & ",tb2.J3791 as tb2_J3791"
        str = str & ",tb2.J5791 as tb2_J5791"
        str = str & ",tb2.J304001 as tb2_J304001"
        str = str & ",tb2.J304002 as tb2_J304002"
        str = str & ",tb2.J304003 as tb2_J304003"
        str = str & ",tb2.J304004 as tb2_J304004"
        str = str & ",tb2.J304005 as tb2_J304005"
        str = str & ",tb2.J304006 as tb2_J304006"
        str = str & ",tb2.J304007 as tb2_J304007"
        str = str & ",tb2.J304101 as tb2_J304101"
        str = str & ",tb2.J304102 as tb2_J304102"
        str = str & ",tb2.J304103 as tb2_J304103"
        str = str & ",tb2.J304104 as tb2_J304104"
        str = str & ",tb2.J304105 as tb2_J304105"
        str = str & ",tb2.J304106 as tb2_J304106"
        str = str & ",tb2.J304107 as tb2_J304107"
        str = str & ",tb2.J304401 as tb2_J304401"
        str = str & ",tb2.J304402 as tb2_J304402"
        str = str & ",tb2.J304403 as tb2_J304403"
        str = str & ",tb2.J304404 as tb2_J304404"
        str = str & ",tb2.J304405 as tb2_J304405"
        str = str & ",tb2.J304406 as tb2_J304406"
        str = str & ",tb2.J304407 as tb2_J304407"
        str = str & ",tb2.J304501 as tb2_J304501"
        str = str & ",tb2.J304502 as tb2_J304502"
        str = str & ",tb2.J304503 as tb2_J304503"
        str = str & ",tb2.J304504 as tb2_J304504"
        str = str & ",tb2.J304505 as tb2_J304505"
        str = str & ",tb2.J304506 as tb2_J304506"
        str = str & ",tb2.J304507 as tb2_J304507"
        str = str & ",tb2.J334101 as tb2_J334101"
        str = str & ",tb2.J334102 as tb2_J334102"
        str = str & ",tb2.J334103 as tb2_J334103"
        str = str & ",tb2.J334104 as tb2_J334104"
        str = str & ",tb2.J334105 as tb2_J334105"
        str = str & ",tb2.J334106 as tb2_J334106"
        str = str & ",tb2.J334107 as tb2_J334107"
        str = str & ",tb2.J334501 as tb2_J334501"
        str = str & ",tb2.J334502 as tb2_J334502"
        str = str & ",tb2.J334503 as tb2_J334503"
        str = str & ",tb2.J334504 as tb2_J334504"
        str = str & ",tb2.J334505 as tb2_J334505"
        str = str & ",tb2.J334506 as tb2_J334506"
        str = str & ",tb2.J334507 as tb2_J334507"
        str = str & ",tb2.J364101 as tb2_J364101"
        str = str & ",tb2.J364102 as tb2_J364102"
        str = str & ",tb2.J364103 as tb2_J364103"
        str = str & ",tb2.J364104 as tb2_J364104"
        str = str & ",tb2.J364105 as tb2_J364105"
        str = str & ",tb2.J364106 as tb2_J364106"
        str = str & ",tb2.J364107 as tb2_J364107"
        str = str & ",tb2.J364501 as tb2_J364501"
        str = str & ",tb2.J364502 as tb2_J364502"
        str = str & ",tb2.J364503 as tb2_J364503"
        str = str & ",tb2.J364504 as tb2_J364504"
        str = str & ",tb2.J364505 as tb2_J364505"
        str = str & ",tb2.J364506 as tb2_J364506"
        str = str & ",tb2.J364507 as tb2_J364507"

        ' Correlated lookup of the insurer name for each tb1 row by TCD and HCD; it yields NULL
        ' when no master row matches.
        str = str & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Eleven label columns: the string from cm.GetWarekiR for gﾈﾝﾄﾞ itself, then shifted
        ' forward one to five years and back one to five years, with spaces removed; for a gﾈﾝﾄﾞ
        ' in 2023, Wareki3 is built from 2026 and Wareki02 from 2021.
        str = str & ",'" & cm.GetWarekiR(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"
        str = str & ",'" & cm.GetWarekiR(CStr(DateAdd("yyyy", 1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki1"
        str = str & ",'" & cm.GetWarekiR(CStr(DateAdd("yyyy", 2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki2"
        str = str & ",'" & cm.GetWarekiR(CStr(DateAdd("yyyy", 3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki3"
        str = str & ",'" & cm.GetWarekiR(CStr(DateAdd("yyyy", 4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki4"
        str = str & ",'" & cm.GetWarekiR(CStr(DateAdd("yyyy", 5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki5"

        str = str & ",'" & cm.GetWarekiR(CStr(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki01"
        str = str & ",'" & cm.GetWarekiR(CStr(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki02"
        str = str & ",'" & cm.GetWarekiR(CStr(DateAdd("yyyy", -3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki03"
        str = str & ",'" & cm.GetWarekiR(CStr(DateAdd("yyyy", -4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki04"
        str = str & ",'" & cm.GetWarekiR(CStr(DateAdd("yyyy", -5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki05"

        str = str & ", hm1.TNM as hm1_TNM"
        str = str & ", hm1.HNM as hm1_HNM"
        str = str & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when oldhcd is greater than zero and the current one
        ' otherwise, zero-padded to three digits by 'FM000' with no padding blank; oldhcd 0 with
        ' hcd 5 gives "005", and a NULL oldhcd also falls to the ELSE branch.
        str = str & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        str = str & ", jm1.印刷F as jm1_印刷F"
        str = str & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is passed as HH24:MI:SS text rather than as a time value.
        str = str & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the GENGO rows whose date range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and wstuki
        ' respectively (see the joins below).
        str = str & ", gm1.GENGO as gm1_GENGO"
        str = str & ", gm1.SDATE as gm1_SDATE"
        str = str & ", gm2.GENGO as gm2_GENGO"
        str = str & ", gm2.SDATE as gm2_SDATE"
        str = str & ", gm3.GENGO as gm3_GENGO"
        str = str & ", gm3.SDATE as gm3_SDATE"

        Dim wstuki As Date
        ' Goes back three months when the insurer number is 0, 999 or from 1 to 299, and two
        ' months otherwise; with gﾈﾝｹﾞﾂ 2024-05-01, number 5 gives 2024-02-01 and number 350 gives
        ' 2024-03-01. IIf evaluates both DateAdd calls before choosing.
        wstuki = CDate(IIf((1 <= gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))

        ' CStr formats the date with the server's current culture, so the text of stuki follows
        ' that setting, while the GENGO join below uses its own yyyyMMdd form.
        str = str & ",'" & CStr(wstuki) & "' as stuki"


        '受領書を出していない場合の提出月、局提出日を算出する。START

        str = str & " from JISY07011 as tb1"
        ' The inner join keeps only tb1 rows that have a tb2 row with the same NENDO, TCD, HCD and
        ' DIV.
        str = str & " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        str = str & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        str = str & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column makes the subquery distinct. The jm1.DIV = 'J' test
        ' sits in the join condition, so it filters 状況F rows rather than tb1. A tb1 row with no
        ' match still appears with NULL status columns, and two distinct status rows for one
        ' insurer print it twice.
        str = str & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' These joins are not tied to tb1: each compares the date as a yyyyMMdd string with SDATE
        ' and EDATE, so the matching era row is attached to every result row, NULLs appear if none
        ' matches, and overlapping ranges would multiply rows.
        str = str & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        str = str & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        str = str & " left join GENGO as gm3 on gm3.SDATE <= '" & wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wstuki.ToString("yyyyMMdd") & "'"

        '受領書を出していない場合の提出月、局提出日を算出する。END


        str = str & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'"
        str = str & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With gikbn1 = 0 the first branch keeps only the session's insurer; with 1 the second
        ' keeps insurers whose SEL in 保険者マスタ is 1; any other value matches nothing. The range
        ' below applies either way, so a single-insurer request for a number outside 300 to 887
        ' returns no rows.
        str = str & "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "   and    " & gikbn1.ToString & " = 0) or ("
        str = str & " (select SEL from 保険者マスタ where  TCD = tb1.TCD   and   HCD = tb1.HCD)  = 1   and    " & gikbn1.ToString & "= 1))"
        ' BETWEEN is inclusive, so 300 and 887 both qualify.
        str = str & "   and   tb1.HCD between 300 and 887"

        str = str & "   and   tb1.DIV = 14"
        ' Rows reach the report in insurer-code order.
        str = str & " ORDER BY tb1.hcd "
        str = str & ";"

        Return str

    End Function

    ''' <summary>
    ''' Writes an inline script that raises a browser alert with two lines of text.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim sb As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks in each part so the text cannot
        ' close the single-quoted literal early; the VB literal "\n" reaches the browser as
        ' backslash-n, which JavaScript turns into the line break between the two parts.
        sb = sb & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        sb = sb & "</script>"

        Response.Write(sb)

    End Sub

End Class
