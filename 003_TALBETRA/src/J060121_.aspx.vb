' Renders a PDF report straight into the HTTP response when the page loads. Page_Load takes the
' logged-in user's parameters from session state and copies them into page fields. Sql_Select_Set
' reads those fields to build one SELECT that joins two yearly tables with insurer, prefecture,
' status and era lookups, so it must run only after the copies are made. The statement runs over
' ODBC, and its first result table feeds a local RDLC report whose PDF bytes are sent as the
' response. Failures other than the thread abort raised by ending the response reach the user as a
' script alert from JMsgBox, and the ODBC connection is closed on every path that enters the Try.
Imports Microsoft.Reporting.WebForms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Odbc

Public Class J060121印
    Inherits System.Web.UI.Page

    Private guserid As String    'ログインユーザーID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer    '広域連合都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer    '保険者番号
    Private gﾈﾝｹﾞﾂ As Date    '年月
    Private gﾈﾝﾄﾞ As Date    '年度
    Private gdiv As Integer    '保険区分
    Private gmenu As String
    ''' <summary>
    ''' Chooses which insurers the query returns: 0 keeps only the session's own insurer number, 1
    ''' keeps every insurer flagged SEL = 1 in 保険者マスタ, and any other value matches no row.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' Concatenates the fiscal year, year-month, prefecture, insurer and division into one
    ''' fixed-width key: fiscal year 2015, month 2016-03, prefecture 13, insurer 5 and division 1
    ''' give "2015" &amp; "201603" &amp; "13" &amp; "005" &amp; "01".
    ''' </summary>
    Private gchkkey As String
    Private gupdchk(8) As String

    'サブルーチンの呼び出し
    Private cm As New ClsCommon

    ''' <summary>
    ''' Starts as an empty structure and is replaced in Page_Load by the structure stored in session
    ''' under "Param".
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Does all the page's work in one pass: load the session parameters, build and run the SQL,
    ''' bind the first table to the report, then stream the PDF and end the response.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'ログイン情報の取得
        If Session.Item("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response, so the code below never runs
            ' with the empty default parameters.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The cast needs the session item to be a ClsCommon.Param_Struct; any other type
            ' throws here, before the Try, so JMsgBox does not report it.
            pm = CType(Session.Item("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid    'ログインユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    '広域連合都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ    '保険者番号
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

        ' Formats 4 + 6 + 2 + 3 + 2 characters, so the key stays 17 characters long while the
        ' numbers fit their digit counts (prefecture below 100, insurer below 1000, division below
        ' 100).
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Maps the application root to its physical folder with a trailing separator, and the
        ' .rdlc file is looked up in that folder.
        Dim LoPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim LOdbc As OdbcDbIf = New OdbcDbIf
        Dim LDs As DataSet = New DataSet("DataSet1")
        Dim LReportDs As New ReportDataSource

        'SQL文の取得
        Dim cSql As String = Sql_Select_Set()

        ' The connection, query, binding and rendering all sit in one Try so that the Finally
        ' closes the ODBC connection whether the PDF is sent, an error is shown or the response
        ' ends early.
        Try
            'データベース接続
            LOdbc.Connect("kokuho", "kokuho", "kokuho", -1)
            'SQLの実行
            LDs = LOdbc.ExecuteSql3(cSql, -1)

            'レポート初期化
            ReportViewer1.Reset()
            'レポートパスの設定
            ReportViewer1.LocalReport.ReportPath = LoPath & "J060121印.rdlc"
            'データソースの設定(データセットは[定義]->[テーブルアダプタの追加と構成]で作ったやつ)
            LReportDs.Name = "DataSet1"
            ' The data source name must equal the dataset name declared in the .rdlc or rendering
            ' fails; if the query returns no table, Tables(0) throws and the error reaches
            ' JMsgBox.
            LReportDs.Value = LDs.Tables(0)

            ' The viewer is reset above, so this source is the only one attached when the report
            ' renders.
            ReportViewer1.LocalReport.DataSources.Add(LReportDs)

            'PDF書き出し
            Dim lbteByte() As Byte = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' Response.End throws a ThreadAbortException, which the first Catch handles so that a
            ' normal finish is not shown to the user as an error.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(lbteByte)
            Response.End()

            LDs.Dispose()

            LReportDs = Nothing
        Catch exTh As Threading.ThreadAbortException
            'ignore
        Catch ex As Exception
            ' Writes the method name and exception text into the response as an alert in place of
            ' the PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            'クローズ処理
            LOdbc.Disconnect()
        End Try
    End Sub

    'SQL文の設定
    Private Function Sql_Select_Set() As String
        ' Builds the whole statement as one concatenated string: about two hundred aliased
        ' columns, constant era labels, a reference month, the lookup joins and the filter, with
        ' every value taken from the fields Page_Load set.
        Dim cSql As String

        cSql = ""

        'SELECT区
        cSql = "select "
        ' Each column gets its table prefix as an alias, so tb1 and tb2 values stay apart in the
        ' returned DataTable, whose column names the report binds to.
        cSql = cSql & " tb1.NENDO as tb1_NENDO"
        cSql = cSql & ",tb1.TCD as tb1_TCD"
        cSql = cSql & ",tb1.HCD as tb1_HCD"
        cSql = cSql & ",tb1.J2021 as tb1_J2021"
        cSql = cSql & ",tb1.J2031 as tb1_J2031"
        cSql = cSql & ",tb1.J2201 as tb1_J2201"
        cSql = cSql & ",tb1.J2211 as tb1_J2211"
        cSql = cSql & ",tb1.J2205 as tb1_J2205"
        cSql = cSql & ",tb1.J2215 as tb1_J2215"
        cSql = cSql & ",tb1.J2511 as tb1_J2511"
        cSql = cSql & ",tb1.J2515 as tb1_J2515"
        cSql = cSql & ",tb1.J2321 as tb1_J2321"
        cSql = cSql & ",tb1.J2331 as tb1_J2331"
        cSql = cSql & ",tb1.J2501 as tb1_J2501"
        cSql = cSql & ",tb1.J2505 as tb1_J2505"
        cSql = cSql & ",tb1.J2621 as tb1_J2621"
        cSql = cSql & ",tb1.J2631 as tb1_J2631"
        cSql = cSql & ",tb1.J2801 as tb1_J2801"
        cSql = cSql & ",tb1.J2805 as tb1_J2805"
        cSql = cSql & ",tb1.J2811 as tb1_J2811"
        cSql = cSql & ",tb1.J2815 as tb1_J2815"

        ' These tb1 columns come in groups of seven with suffixes 01 to 07, and tb2 below repeats
        ' the same groups with the digit after J changed from 2 to 3.
        cSql = cSql & ",tb1.J204001 as tb1_J204001"
        cSql = cSql & ",tb1.J204002 as tb1_J204002"
        cSql = cSql & ",tb1.J204003 as tb1_J204003"
        cSql = cSql & ",tb1.J204004 as tb1_J204004"
        cSql = cSql & ",tb1.J204005 as tb1_J204005"
        cSql = cSql & ",tb1.J204006 as tb1_J204006"
        cSql = cSql & ",tb1.J204007 as tb1_J204007"

        cSql = cSql & ",tb1.J204101 as tb1_J204101"
        cSql = cSql & ",tb1.J204102 as tb1_J204102"
        cSql = cSql & ",tb1.J204103 as tb1_J204103"
        cSql = cSql & ",tb1.J204104 as tb1_J204104"
        cSql = cSql & ",tb1.J204105 as tb1_J204105"
        cSql = cSql & ",tb1.J204106 as tb1_J204106"
        cSql = cSql & ",tb1.J204107 as tb1_J204107"

        cSql = cSql & ",tb1.J204401 as tb1_J204401"
        cSql = cSql & ",tb1.J204402 as tb1_J204402"
        cSql = cSql & ",tb1.J204403 as tb1_J204403"
        cSql = cSql & ",tb1.J204404 as tb1_J204404"
        cSql = cSql & ",tb1.J204405 as tb1_J204405"
        cSql = cSql & ",tb1.J204406 as tb1_J204406"
        cSql = cSql & ",tb1.J204407 as tb1_J204407"

        cSql = cSql & ",tb1.J204501 as tb1_J204501"
        cSql = cSql & ",tb1.J204502 as tb1_J204502"
        cSql = cSql & ",tb1.J204503 as tb1_J204503"
        cSql = cSql & ",tb1.J204504 as tb1_J204504"
        cSql = cSql & ",tb1.J204505 as tb1_J204505"
        cSql = cSql & ",tb1.J204506 as tb1_J204506"
        cSql = cSql & ",tb1.J204507 as tb1_J204507"

        cSql = cSql & ",tb1.J234101 as tb1_J234101"
        cSql = cSql & ",tb1.J234102 as tb1_J234102"
        cSql = cSql & ",tb1.J234103 as tb1_J234103"
        cSql = cSql & ",tb1.J234104 as tb1_J234104"
        cSql = cSql & ",tb1.J234105 as tb1_J234105"
        cSql = cSql & ",tb1.J234106 as tb1_J234106"
        cSql = cSql & ",tb1.J234107 as tb1_J234107"

        cSql = cSql & ",tb1.J234501 as tb1_J234501"
        cSql = cSql & ",tb1.J234502 as tb1_J234502"
        cSql = cSql & ",tb1.J234503 as tb1_J234503"
        cSql = cSql & ",tb1.J234504 as tb1_J234504"
        cSql = cSql & ",tb1.J234505 as tb1_J234505"
        cSql = cSql & ",tb1.J234506 as tb1_J234506"
        cSql = cSql & ",tb1.J234507 as tb1_J234507"

        cSql = cSql & ",tb1.J264101 as tb1_J264101"
        cSql = cSql & ",tb1.J264102 as tb1_J264102"
        cSql = cSql & ",tb1.J264103 as tb1_J264103"
        cSql = cSql & ",tb1.J264104 as tb1_J264104"
        cSql = cSql & ",tb1.J264105 as tb1_J264105"
        cSql = cSql & ",tb1.J264106 as tb1_J264106"
        cSql = cSql & ",tb1.J264107 as tb1_J264107"

        cSql = cSql & ",tb1.J264501 as tb1_J264501"
        cSql = cSql & ",tb1.J264502 as tb1_J264502"
        cSql = cSql & ",tb1.J264503 as tb1_J264503"
        cSql = cSql & ",tb1.J264504 as tb1_J264504"
        cSql = cSql & ",tb1.J264505 as tb1_J264505"
        cSql = cSql & ",tb1.J264506 as tb1_J264506"
        cSql = cSql & ",tb1.J264507 as tb1_J264507"

        ' tb2 also carries single columns that tb1 does not select, for example J2191, J2491 and
        ' J2791.
        cSql = cSql & ",tb2.J3021 as tb2_J3021"
        cSql = cSql & ",tb2.J3031 as tb2_J3031"
        cSql = cSql & ",tb2.J3201 as tb2_J3201"
        cSql = cSql & ",tb2.J2191 as tb2_J2191"
        cSql = cSql & ",tb2.J3191 as tb2_J3191"
        cSql = cSql & ",tb2.J5191 as tb2_J5191"
        cSql = cSql & ",tb2.J3331 as tb2_J3331"
        cSql = cSql & ",tb2.J3321 as tb2_J3321"
        cSql = cSql & ",tb2.J3205 as tb2_J3205"

        cSql = cSql & ",tb2.J3501 as tb2_J3501"
        cSql = cSql & ",tb2.J3505 as tb2_J3505"
        cSql = cSql & ",tb2.J3211 as tb2_J3211"
        cSql = cSql & ",tb2.J3215 as tb2_J3215"
        cSql = cSql & ",tb2.J3511 as tb2_J3511"  '2014.05.01
        cSql = cSql & ",tb2.J3515 as tb2_J3515"  '2014.05.01
        cSql = cSql & ",tb2.J5211 as tb2_J5211"  '2014.05.01
        cSql = cSql & ",tb2.J5215 as tb2_J5215"  '2014.05.01
        cSql = cSql & ",tb2.J5515 as tb2_J5515"  '2014.05.01
        cSql = cSql & ",tb2.J5511 as tb2_J5511"  '2014.05.01

        cSql = cSql & ",tb2.J2491 as tb2_J2491"  '2014.05.01
        cSql = cSql & ",tb2.J3491 as tb2_J3491"  '2014.05.01
        cSql = cSql & ",tb2.J5491 as tb2_J5491"  '2014.05.01

        cSql = cSql & ",tb2.J3621 as tb2_J3621"
        cSql = cSql & ",tb2.J3631 as tb2_J3631"
        cSql = cSql & ",tb2.J3801 as tb2_J3801"
        cSql = cSql & ",tb2.J3805 as tb2_J3805"
        cSql = cSql & ",tb2.J3811 as tb2_J3811"
        cSql = cSql & ",tb2.J3815 as tb2_J3815"
        cSql = cSql & ",tb2.J5811 as tb2_J5811"
        cSql = cSql & ",tb2.J5815 as tb2_J5815"
        cSql = cSql & ",tb2.J2791 as tb2_J2791"
        cSql = cSql & ",tb2.J3791 as tb2_J3791"
        cSql = cSql & ",tb2.J5791 as tb2_J5791"   '2016.05.01

        cSql = cSql & ",tb2.J304001 as tb2_J304001"
        cSql = cSql & ",tb2.J304002 as tb2_J304002"
        cSql = cSql & ",tb2.J304003 as tb2_J304003"
        cSql = cSql & ",tb2.J304004 as tb2_J304004"
        cSql = cSql & ",tb2.J304005 as tb2_J304005"
        cSql = cSql & ",tb2.J304006 as tb2_J304006"
        cSql = cSql & ",tb2.J304007 as tb2_J304007"

        cSql = cSql & ",tb2.J304101 as tb2_J304101"
        cSql = cSql & ",tb2.J304102 as tb2_J304102"
        cSql = cSql & ",tb2.J304103 as tb2_J304103"
        cSql = cSql & ",tb2.J304104 as tb2_J304104"
        cSql = cSql & ",tb2.J304105 as tb2_J304105"
        cSql = cSql & ",tb2.J304106 as tb2_J304106"
        cSql = cSql & ",tb2.J304107 as tb2_J304107"

        cSql = cSql & ",tb2.J304401 as tb2_J304401"
        cSql = cSql & ",tb2.J304402 as tb2_J304402"
        cSql = cSql & ",tb2.J304403 as tb2_J304403"
        cSql = cSql & ",tb2.J304404 as tb2_J304404"
        cSql = cSql & ",tb2.J304405 as tb2_J304405"
        cSql = cSql & ",tb2.J304406 as tb2_J304406"
        cSql = cSql & ",tb2.J304407 as tb2_J304407"

        cSql = cSql & ",tb2.J304501 as tb2_J304501"
        cSql = cSql & ",tb2.J304502 as tb2_J304502"
        cSql = cSql & ",tb2.J304503 as tb2_J304503"
        cSql = cSql & ",tb2.J304504 as tb2_J304504"
        cSql = cSql & ",tb2.J304505 as tb2_J304505"
        cSql = cSql & ",tb2.J304506 as tb2_J304506"
        cSql = cSql & ",tb2.J304507 as tb2_J304507"

        cSql = cSql & ",tb2.J334101 as tb2_J334101"
        cSql = cSql & ",tb2.J334102 as tb2_J334102"
        cSql = cSql & ",tb2.J334103 as tb2_J334103"
        cSql = cSql & ",tb2.J334104 as tb2_J334104"
        cSql = cSql & ",tb2.J334105 as tb2_J334105"
        cSql = cSql & ",tb2.J334106 as tb2_J334106"
        cSql = cSql & ",tb2.J334107 as tb2_J334107"

        cSql = cSql & ",tb2.J334501 as tb2_J334501"
        cSql = cSql & ",tb2.J334502 as tb2_J334502"
        cSql = cSql & ",tb2.J334503 as tb2_J334503"
        cSql = cSql & ",tb2.J334504 as tb2_J334504"
        cSql = cSql & ",tb2.J334505 as tb2_J334505"
        cSql = cSql & ",tb2.J334506 as tb2_J334506"
        cSql = cSql & ",tb2.J334507 as tb2_J334507"

        cSql = cSql & ",tb2.J364101 as tb2_J364101"
        cSql = cSql & ",tb2.J364102 as tb2_J364102"
        cSql = cSql & ",tb2.J364103 as tb2_J364103"
        cSql = cSql & ",tb2.J364104 as tb2_J364104"
        cSql = cSql & ",tb2.J364105 as tb2_J364105"
        cSql = cSql & ",tb2.J364106 as tb2_J364106"
        cSql = cSql & ",tb2.J364107 as tb2_J364107"

        cSql = cSql & ",tb2.J364501 as tb2_J364501"
        cSql = cSql & ",tb2.J364502 as tb2_J364502"
        cSql = cSql & ",tb2.J364503 as tb2_J364503"
        cSql = cSql & ",tb2.J364504 as tb2_J364504"
        cSql = cSql & ",tb2.J364505 as tb2_J364505"
        cSql = cSql & ",tb2.J364506 as tb2_J364506"
        cSql = cSql & ",tb2.J364507 as tb2_J364507"

        ' A correlated scalar subquery gives the insurer name per row; no match yields null, and
        ' more than one matching master row makes the query fail.
        cSql = cSql & ",(select HNM from 保険者マスタ where " & _
                            " TCD=tb1.TCD " & _
                            " and " & _
                            " HCD=tb1.HCD) as HNAME"

        ' The era-style year labels are computed in .NET and embedded as quoted string constants
        ' with spaces removed, so every row carries the same values: Wareki for the fiscal year,
        ' Wareki1 to Wareki5 for one to five years later, and Wareki01 to Wareki05 for one to five
        ' years earlier.
        cSql = cSql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        cSql = cSql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        cSql = cSql & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        cSql = cSql & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        cSql = cSql & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        cSql = cSql & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        cSql = cSql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        cSql = cSql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        cSql = cSql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        cSql = cSql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        cSql = cSql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        cSql = cSql & ", hm1.TNM as hm1_TNM"
        cSql = cSql & ", hm1.HNM as hm1_HNM"
        cSql = cSql & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when one is set and the current code otherwise, zero-padded
        ' to three digits: hcd 5 with oldhcd 0 gives "005", and oldhcd 12 gives "012".
        cSql = cSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        cSql = cSql & ", jm1.印刷F as jm1_印刷F"
        cSql = cSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as 24-hour text, so the report receives a string, not a time
        ' value.
        cSql = cSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' Each gm alias is the era row covering a different date: gm1 the fiscal year date, gm2
        ' the year-month, gm3 the reference month computed below.
        cSql = cSql & ", gm1.GENGO as gm1_GENGO"
        cSql = cSql & ", gm1.SDATE as gm1_SDATE"
        cSql = cSql & ", gm2.GENGO as gm2_GENGO"
        cSql = cSql & ", gm2.SDATE as gm2_SDATE"
        cSql = cSql & ", gm3.GENGO as gm3_GENGO"
        cSql = cSql & ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date

        ' VB's And binds tighter than Or, so insurer 0, 1 to 299 or 999 steps back three months
        ' and any other insurer two; for month 2016-03-01, insurer 100 gives 2015-12-01 and
        ' insurer 400 gives 2016-01-01.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' This literal uses VB's default Date-to-String conversion, while the gm3 join below
        ' formats the same date as yyyyMMdd.
        cSql = cSql & ",'" & stuki & "' as stuki"

        cSql = cSql & " from JISY07011 as tb1"
        ' The inner join keeps only years that have a row in both tables on all four keys.
        cSql = cSql & " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        cSql = cSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        cSql = cSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouping makes the status rows distinct, and only status rows with DIV 'J' attach;
        ' several distinct print-flag or check-time combinations for one insurer repeat that
        ' insurer's row.
        cSql = cSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Era ranges are compared as yyyyMMdd text, so SDATE and EDATE must use that form; no
        ' covering era leaves the gm columns null, and overlapping eras repeat rows.
        cSql = cSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        cSql = cSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        cSql = cSql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' A row passes when its insurer equals the session insurer and gikbn1 is 0, or the
        ' insurer's SEL is 1 and gikbn1 is 1; the 300–887 range then applies to both cases, so
        ' with gikbn1 = 0 an insurer number outside that range returns no rows.
        cSql = cSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and " & _
                                " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and" & _
                                "   tb1.DIV = 05" & _
                                " and " & _
                                " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                                "  and  " & _
                                " " & gikbn1.ToString() & " = 0)" & _
                                " or" & _
                                " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & _
                                " = 1 " & _
                                " and  " & _
                                " " & gikbn1.ToString() & "= 1))" & _
                                " and " & _
                                " tb1.HCD between 300 and 887"

        ' Rows reach the report in insurer-number order.
        cSql = cSql & " order by tb1.hcd"

        cSql = cSql & ";"

        Return cSql
    End Function

    ' メッセージボックス表示
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Shows the two messages as one browser alert with a line break between them;
        ' Response.Write from Page_Load puts the script ahead of the page markup.
        Dim JSstr As String
        JSstr = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks, so exception text
        ' cannot end the alert's string literal early.
        JSstr = JSstr & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        JSstr = JSstr & "</script>"
        Response.Write(JSstr)
    End Sub

End Class
