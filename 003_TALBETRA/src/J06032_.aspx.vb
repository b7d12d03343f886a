' Streams a PDF report for the fiscal year, prefecture and insurer kept in the session parameters.
' The report is built from one query over JISY07031 joined with JISY07032 and several lookup
' tables. Page_Load copies the session structure into page fields first, because Sql_Select_Set
' splices those fields into its SQL text. It then runs that SQL, binds the first result table to a
' local RDLC report and writes the rendered bytes as the whole response. Era names and
' Japanese-style dates come partly from SQL and partly from cm.GetWareki.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

Public Class J06032印
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

    '共通クラス
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String
    Private cm As New ClsCommon           ' 共通クラス
    Private pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Sessionﾀｲﾑｱｳﾄ(S)
        If Session("Param") Is Nothing Then
            '****************ﾛｸﾞｲﾝ画面へ飛ぶ************************
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Reached only when Param exists, since the redirect above ends the request otherwise,
            ' so every later step can rely on pm holding the session values.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        'Sessionﾀｲﾑｱｳﾄ(E)

        '受信パラメータにより、tbの設定
        guserid = pm.guserid
        ' Sql_Select_Set reads these fields, not pm, so they must be filled before it is called.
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

        ' Joins fiscal year (4 digits), year-month (6), prefecture (2), insurer (3) and division
        ' (2); 2019, 2019-06, 5, 12 and 1 give 20192019060501201. A code wider than its format is
        ' written in full.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '//////////////////////////////////////////
        Dim FilePath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        '//////////////////////////////////////////
        Dim da As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim ds1 As New ReportDataSource()
        Dim sqlstr As String

        sqlstr = Sql_Select_Set()


        Try
            da.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' Only Tables(0) is bound below, so the report rows must come back as the first result
            ' table.
            ds = da.ExecuteSql3(sqlstr, -1)

            ' Clearing the viewer first lets the path and data source below start from an empty
            ' local report.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = FilePath & "J06032印.rdlc"

            ' This name must match the dataset name inside J06032印.rdlc, or the report cannot bind
            ' its fields.
            ds1.Name = "DataSet1"
            ds1.Value = ds.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(ds1)

            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim fileNameExtension As String = Nothing
            Dim streams As String() = Nothing
            Dim warnings As Warning() = Nothing
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, fileNameExtension, streams, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException, which the empty
            ' Catch below absorbs so a successful render is not reported as an error.
            Response.End()

            ds.Dispose()
            ds1 = Nothing

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Query and render failures become an alert written into the response.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs after success, failure and the abort raised by Response.End alike.
            da.Disconnect()
        End Try
    End Sub
    ''' <summary>
    ''' Each alias carries its table prefix (tb1_, tb2_, gm10_ and so on), so same-named columns
    ''' from different tables stay distinct in the flat result the report binds to. Page field
    ''' values are spliced straight into the text.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strRtn As String = ""
        '
        strRtn = "select "
        ' Input columns from JISY07031; the report's fields depend on these exact aliases.
        strRtn += " tb1.J0011 as tb1_J0011"
        strRtn += ",tb1.NENDO as tb1_NENDO"
        strRtn += ",tb1.TCD as tb1_TCD"
        strRtn += ",tb1.HCD as tb1_HCD"
        strRtn += ",tb1.J0012 as tb1_J0012"
        strRtn += ",tb1.J0015 as tb1_J0015"
        strRtn += ",tb1.J0019 as tb1_J0019"
        strRtn += ",tb1.J0020 as tb1_J0020"
        strRtn += ",tb1.J0021 as tb1_J0021"
        strRtn += ",tb1.J0024 as tb1_J0024"
        strRtn += ",tb1.J1212 as tb1_J1212"
        strRtn += ",tb1.J1217 as tb1_J1217"
        strRtn += ",tb1.J1218 as tb1_J1218"
        strRtn += ",tb1.J2212 as tb1_J2212"
        strRtn += ",tb1.J2217 as tb1_J2217"
        strRtn += ",tb1.J2218 as tb1_J2218"
        strRtn += ",tb1.J2021 as tb1_J2021"
        strRtn += ",tb1.J2031 as tb1_J2031"
        strRtn += ",tb1.J2201 as tb1_J2201"
        strRtn += ",tb1.J2202 as tb1_J2202"
        strRtn += ",tb1.J2207 as tb1_J2207"
        strRtn += ",tb1.J2208 as tb1_J2208"
        strRtn += ",tb1.J2205 as tb1_J2205"
        strRtn += ",tb1.J2211 as tb1_J2211"
        strRtn += ",tb1.J2215 as tb1_J2215"
        strRtn += ",tb1.J204001 as tb1_J204001"
        strRtn += ",tb1.J204002 as tb1_J204002"
        strRtn += ",tb1.J204003 as tb1_J204003"
        strRtn += ",tb1.J204004 as tb1_J204004"
        strRtn += ",tb1.J204005 as tb1_J204005"
        strRtn += ",tb1.J204006 as tb1_J204006"
        strRtn += ",tb1.J204007 as tb1_J204007"
        strRtn += ",tb1.J204101 as tb1_J204101"
        strRtn += ",tb1.J204102 as tb1_J204102"
        strRtn += ",tb1.J204103 as tb1_J204103"
        strRtn += ",tb1.J204104 as tb1_J204104"
        strRtn += ",tb1.J204105 as tb1_J204105"
        strRtn += ",tb1.J204106 as tb1_J204106"
        strRtn += ",tb1.J204107 as tb1_J204107"
        strRtn += ",tb1.J204201 as tb1_J204201"
        strRtn += ",tb1.J204202 as tb1_J204202"
        strRtn += ",tb1.J204203 as tb1_J204203"
        strRtn += ",tb1.J204204 as tb1_J204204"
        strRtn += ",tb1.J204205 as tb1_J204205"
        strRtn += ",tb1.J204206 as tb1_J204206"
        strRtn += ",tb1.J204207 as tb1_J204207"
        strRtn += ",tb1.J204701 as tb1_J204701"
        strRtn += ",tb1.J204702 as tb1_J204702"
        strRtn += ",tb1.J204703 as tb1_J204703"
        strRtn += ",tb1.J204704 as tb1_J204704"
        strRtn += ",tb1.J204705 as tb1_J204705"
        strRtn += ",tb1.J204706 as tb1_J204706"
        strRtn += ",tb1.J204707 as tb1_J204707"
        strRtn += ",tb1.J204801 as tb1_J204801"
        strRtn += ",tb1.J204802 as tb1_J204802"
        strRtn += ",tb1.J204803 as tb1_J204803"
        strRtn += ",tb1.J204804 as tb1_J204804"
        strRtn += ",tb1.J204805 as tb1_J204805"
        strRtn += ",tb1.J204806 as tb1_J204806"
        strRtn += ",tb1.J204807 as tb1_J204807"
        strRtn += ",tb1.J204401 as tb1_J204401"
        strRtn += ",tb1.J204402 as tb1_J204402"
        strRtn += ",tb1.J204403 as tb1_J204403"
        strRtn += ",tb1.J204404 as tb1_J204404"
        strRtn += ",tb1.J204405 as tb1_J204405"
        strRtn += ",tb1.J204406 as tb1_J204406"
        strRtn += ",tb1.J204407 as tb1_J204407"
        strRtn += ",tb1.J204501 as tb1_J204501"
        strRtn += ",tb1.J204502 as tb1_J204502"
        strRtn += ",tb1.J204503 as tb1_J204503"
        strRtn += ",tb1.J204504 as tb1_J204504"
        strRtn += ",tb1.J204505 as tb1_J204505"
        strRtn += ",tb1.J204506 as tb1_J204506"
        strRtn += ",tb1.J204507 as tb1_J204507"

        ' Columns from JISY07032, matched to tb1 by the inner join below.
        strRtn += ",tb2.J3021 as tb2_J3021"
        strRtn += ",tb2.J3031 as tb2_J3031"
        strRtn += ",tb2.J3201 as tb2_J3201"
        strRtn += ",tb2.J3202 as tb2_J3202"
        strRtn += ",tb2.J3205 as tb2_J3205"
        strRtn += ",tb2.J3211 as tb2_J3211"
        strRtn += ",tb2.J3215 as tb2_J3215"
        strRtn += ",tb2.J3207 as tb2_J3207"
        strRtn += ",tb2.J5213 as tb2_J5213"
        strRtn += ",tb2.J3212 as tb2_J3212"
        strRtn += ",tb2.J3217 as tb2_J3217"
        strRtn += ",tb2.J5212 as tb2_J5212"
        strRtn += ",tb2.J5217 as tb2_J5217"
        strRtn += ",tb2.J5211 as tb2_J5211"
        strRtn += ",tb2.J5215 as tb2_J5215"
        strRtn += ",tb2.J5218 as tb2_J5218"
        strRtn += ",tb2.J3191 as tb2_J3191"
        strRtn += ",tb2.J5191 as tb2_J5191"
        strRtn += ",tb2.J3208 as tb2_J3208"
        strRtn += ",tb2.J3218 as tb2_J3218"
        strRtn += ",tb2.J5219 as tb2_J5219"
        strRtn += ",tb2.J5220 as tb2_J5220"
        strRtn += ",tb2.J4212 as tb2_J4212"
        strRtn += ",tb2.J4217 as tb2_J4217"
        strRtn += ",tb2.J4218 as tb2_J4218"
        strRtn += ",tb2.J2191 as tb2_J2191"
        strRtn += ",tb2.J304001 as tb2_J304001"
        strRtn += ",tb2.J304002 as tb2_J304002"
        strRtn += ",tb2.J304003 as tb2_J304003"
        strRtn += ",tb2.J304004 as tb2_J304004"
        strRtn += ",tb2.J304005 as tb2_J304005"
        strRtn += ",tb2.J304006 as tb2_J304006"
        strRtn += ",tb2.J304007 as tb2_J304007"
        strRtn += ",tb2.J304101 as tb2_J304101"
        strRtn += ",tb2.J304102 as tb2_J304102"
        strRtn += ",tb2.J304103 as tb2_J304103"
        strRtn += ",tb2.J304104 as tb2_J304104"
        strRtn += ",tb2.J304105 as tb2_J304105"
        strRtn += ",tb2.J304106 as tb2_J304106"
        strRtn += ",tb2.J304107 as tb2_J304107"
        strRtn += ",tb2.J304201 as tb2_J304201"
        strRtn += ",tb2.J304202 as tb2_J304202"
        strRtn += ",tb2.J304203 as tb2_J304203"
        strRtn += ",tb2.J304204 as tb2_J304204"
        strRtn += ",tb2.J304205 as tb2_J304205"
        strRtn += ",tb2.J304206 as tb2_J304206"
        strRtn += ",tb2.J304207 as tb2_J304207"
        strRtn += ",tb2.J304401 as tb2_J304401"
        strRtn += ",tb2.J304402 as tb2_J304402"
        strRtn += ",tb2.J304403 as tb2_J304403"
        strRtn += ",tb2.J304404 as tb2_J304404"
        strRtn += ",tb2.J304405 as tb2_J304405"
        strRtn += ",tb2.J304406 as tb2_J304406"
        strRtn += ",tb2.J304407 as tb2_J304407"
        strRtn += ",tb2.J304501 as tb2_J304501"
        strRtn += ",tb2.J304502 as tb2_J304502"
        strRtn += ",tb2.J304503 as tb2_J304503"
        strRtn += ",tb2.J304504 as tb2_J304504"
        strRtn += ",tb2.J304505 as tb2_J304505"
        strRtn += ",tb2.J304506 as tb2_J304506"
        strRtn += ",tb2.J304507 as tb2_J304507"
        strRtn += ",tb2.J304701 as tb2_J304701"
        strRtn += ",tb2.J304702 as tb2_J304702"
        strRtn += ",tb2.J304703 as tb2_J304703"
        strRtn += ",tb2.J304704 as tb2_J304704"
        strRtn += ",tb2.J304705 as tb2_J304705"
        strRtn += ",tb2.J304706 as tb2_J304706"
        strRtn += ",tb2.J304707 as tb2_J304707"
        strRtn += ",tb2.J304801 as tb2_J304801"
        strRtn += ",tb2.J304802 as tb2_J304802"
        strRtn += ",tb2.J304803 as tb2_J304803"
        strRtn += ",tb2.J304804 as tb2_J304804"
        strRtn += ",tb2.J304805 as tb2_J304805"
        strRtn += ",tb2.J304806 as tb2_J304806"
        strRtn += ",tb2.J304807 as tb2_J304807"

        strRtn += ",gm10.GENGO as gm10_GENGO"
        ' Era year is the calendar year of J0012 minus the start year of its era plus 1. With
        ' J0012 on 2020-07-15 and an era SDATE of 20190501, 2020 - 2019 + 1 = 2, giving 2年7月15日.
        ' FM drops leading zeros.
        strRtn += ",to_char(to_number(to_char(tb1.J0012,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0012,'FMMM月FMDD日') as gm10_WAREKI"
        strRtn += ",gm11.GENGO as gm11_GENGO"
        ' Same calculation for J0021 against the era row joined as gm11.
        strRtn += ",to_char(to_number(to_char(tb1.J0021,'YYYY'),'9999') - to_number(substr(gm11.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0021,'FMMM月FMDD日') as gm11_WAREKI"

        strRtn += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' These labels are computed once in VB, stripped of spaces and embedded as quoted
        ' literals, so every row carries the same values.
        strRtn += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"

        ' Wareki1 to Wareki5 label the five years after the fiscal year; Wareki01 to Wareki05
        ' label the five years before it.
        strRtn += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strRtn += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strRtn += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strRtn += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strRtn += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        strRtn += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strRtn += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strRtn += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strRtn += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strRtn += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strRtn += ", hm1.TNM as hm1_TNM"
        strRtn += ", hm1.HNM as hm1_HNM"
        strRtn += ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive, else hcd, as three digits: a code of 5 becomes 005.
        strRtn += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strRtn += ", jm1.印刷F as jm1_印刷F"
        strRtn += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strRtn += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strRtn += ", gm1.GENGO as gm1_GENGO"
        strRtn += ", gm1.SDATE as gm1_SDATE"
        strRtn += ", gm2.GENGO as gm2_GENGO"
        strRtn += ", gm2.SDATE as gm2_SDATE"
        strRtn += ", gm3.GENGO as gm3_GENGO"
        strRtn += ", gm3.SDATE as gm3_SDATE"

        ' VB's And binds tighter than Or, so codes 1–299, 0 and 999 go back three months and all
        ' others go back two. With gﾈﾝｹﾞﾂ 2020-06-01, code 150 gives 2020-03-01 and code 400 gives
        ' 2020-04-01.
        Dim s As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Embedded through VB's default Date-to-String conversion, while the gm3 join uses the
        ' same date as yyyyMMdd.
        strRtn += ",'" & s & "' as stuki"

        strRtn += " from JISY07031 as tb1"
        ' The inner join keeps only tb1 rows that have a JISY07032 row with the same year,
        ' prefecture, insurer and division.
        strRtn += " inner join JISY07032 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        strRtn += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strRtn += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column reduces 状況F to distinct rows. Because the DIV = 'J'
        ' test is in the join condition, a tb1 row with no such status still appears with NULL
        ' status fields.
        strRtn += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Era rows are found by comparing eight-digit yyyyMMdd strings, which sort in date order.
        ' A date outside every era leaves the gm columns NULL.
        strRtn += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strRtn += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strRtn += " left join GENGO as gm3 on gm3.SDATE <= '" & s.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & s.ToString("yyyyMMdd") & "'"

        strRtn += " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0012, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0012, 'YYYYMMDD')"
        strRtn += " left join GENGO As gm11 On gm11.SDATE <= to_char(tb1.J0021, 'YYYYMMDD') AND gm11.EDATE >= to_char(tb1.J0021, 'YYYYMMDD')"

        ' gikbn1 = 0 restricts the report to the current insurer, and gikbn1 = 1 takes every
        ' insurer whose master row has SEL = 1. Any other value matches no rows. Both cases stay
        ' within codes 300 to 887 and DIV 01.
        strRtn += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and   tb1.DIV = 01 " & _
                " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)" & _
                " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" & _
                "  and  tb1.HCD between 300 and 887"

        strRtn += " order by tb1.hcd"
        strRtn += ";"
        '
        Return strRtn
    End Function
    ''' <summary>
    ''' JavaScriptStringEncode escapes quotes and line breaks, so either message stays inside the
    ''' alert string literal.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim s As String = "<script language=javascript>"
        s = s & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        s = s & "</" & "script>"
        ' The script goes straight into the output stream, ahead of any page markup rendered later
        ' in the request.
        Response.Write(s)
    End Sub


End Class
