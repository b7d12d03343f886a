' Builds a PDF report for one fiscal year and returns it as the whole HTTP response. Page_Load
' copies the session's parameter struct into page fields and asks Sql_Select_Set for the query,
' which reads those fields directly, so they must be filled first. The query runs over ODBC, and
' the first result table is bound to the local RDLC report whose file name matches the class. That
' report is rendered to PDF and written out. Any error other than the end-of-response abort is
' shown through JMsgBox as a script alert.
Imports Microsoft.Reporting.WebForms
Imports System
Imports System.Data
Imports System.Threading      '20170616
Imports System.Data.Odbc      '20170616

Public Class J090111印
    Inherits System.Web.UI.Page
    Dim guserid As String
    ''' <summary>
    ''' Compared with tb1.TCD in the WHERE clause, and written as two digits into gchkkey.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Also decides ymd2 in Sql_Select_Set. When gikbn1 is 0, it is the only HCD the query accepts.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date        '処理年月
    Dim gﾈﾝﾄﾞ As Date         '年度
    Dim gdiv As Integer       '画面分岐
    Dim gmenu As String       '処理名（タイトル）
    ''' <summary>
    ''' In the WHERE clause, 0 limits rows to the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes each HCD whose
    ''' 保険者マスタ.SEL is 1. Any other value matches neither branch and yields no rows.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Concatenated in Page_Load from year, month, TCD, HCD and gdiv. For example, gﾈﾝﾄﾞ
    ''' 2016-04-01, gﾈﾝｹﾞﾂ 2017-03-01, TCD 13, HCD 5 and gdiv 1 give "2016" + "201703" + "13" +
    ''' "005" + "01" = "20162017031300501".
    ''' </summary>
    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Used only for GetWarekiR, which builds the era-year label columns in the SQL.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッションなしの場合、ログインに飛ばす
        If Session("Param") Is Nothing Then
            ' Redirect(url) ends the response by default, so the lines below do not run with pm
            ' unset.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' sessionから取得
        guserid = pm.guserid
        ' The fields must be assigned before Sql_Select_Set is called, because the SQL text is
        ' built from them and not from pm.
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

        'キー情報設定
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") +
                gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        Dim path As String
        ' Physical root folder of the application. The trailing "/" lets the .rdlc file name be
        ' appended directly.
        path = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
        'DBサーバ　アクセス
        '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
        Dim CN As New OdbcDbIf
        Dim DS As New DataSet("DataSet1")

        ' ReportViewer looks up data by this name, so "DataSet1" must match the dataset name
        ' defined inside J090111印.rdlc.
        Dim rds As New ReportDataSource
        Dim sql As String
        sql = Sql_Select_Set()
        Try
            CN.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)
            ' Only Tables(0) of the returned set is given to the report.
            DS = CN.ExecuteSql3(sql, -1)

            ' Reset clears any earlier report definition and data sources before the path and rds
            ' are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = path & "J090111印.rdlc"

            rds.Name = "DataSet1"
            rds.Value = DS.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' Renders the entire report as one PDF byte array, using default device info and
            ' discarding the out parameters.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException, which the first Catch absorbs silently, so
            ' a normal finish is not reported as an error.
            Response.End()

            DS.Dispose()
            rds = Nothing

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Every other failure, including connection, SQL or rendering errors, is sent to the
            ' browser as an alert headed "Page_Load".
            JMsgBox("Page_Load", ex.Message) '20170603Cnote
        Finally
            ' Finally also runs after the abort raised by Response.End, so the connection is
            ' closed on every path.
            CN.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' SQL-Select文設定
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String
        ' Column aliases carry a tb1_, hm1_ and similar prefix. These alias names are what the
        ' report fields bind to, so renaming one changes what the report sees.
        Dim snqsk As String = ""

        snqsk = "select "
        snqsk += " tb1.J0111 as tb1_J0111"
        snqsk += ",tb1.NENDO as tb1_NENDO"
        snqsk += ",tb1.TCD as tb1_TCD"
        snqsk += ",tb1.HCD as tb1_HCD"
        snqsk += ",tb1.J0112 as tb1_J0112"
        snqsk += ",tb1.J0121 as tb1_J0121"
        snqsk += ",tb1.J0122 as tb1_J0122"
        snqsk += ",tb1.J0131 as tb1_J0131"
        snqsk += ",tb1.J0132 as tb1_J0132"
        snqsk += ",tb1.J0141 as tb1_J0141"
        snqsk += ",tb1.J0142 as tb1_J0142"
        snqsk += ",tb1.J0151 as tb1_J0151"
        snqsk += ",tb1.J0152 as tb1_J0152"
        snqsk += ",tb1.J0211 as tb1_J0211"
        snqsk += ",tb1.J0212 as tb1_J0212"
        snqsk += ",tb1.J0221 as tb1_J0221"
        snqsk += ",tb1.J0222 as tb1_J0222"
        snqsk += ",tb1.J0231 as tb1_J0231"
        snqsk += ",tb1.J0232 as tb1_J0232"
        snqsk += ",tb1.J0241 as tb1_J0241"
        snqsk += ",tb1.J0242 as tb1_J0242"
        snqsk += ",tb1.J0251 as tb1_J0251"
        snqsk += ",tb1.J0252 as tb1_J0252"

        snqsk += ",tb1.J0311 as tb1_J0311"
        snqsk += ",tb1.J0312 as tb1_J0312"
        snqsk += ",tb1.J0321 as tb1_J0321"
        snqsk += ",tb1.J0322 as tb1_J0322"
        snqsk += ",tb1.J0331 as tb1_J0331"
        snqsk += ",tb1.J0332 as tb1_J0332"
        snqsk += ",tb1.J0341 as tb1_J0341"
        snqsk += ",tb1.J0342 as tb1_J0342"
        snqsk += ",tb1.J0351 as tb1_J0351"
        snqsk += ",tb1.J0352 as tb1_J0352"

        snqsk += ",tb1.J0411 as tb1_J0411"
        snqsk += ",tb1.J0412 as tb1_J0412"
        snqsk += ",tb1.J0421 as tb1_J0421"
        snqsk += ",tb1.J0422 as tb1_J0422"
        snqsk += ",tb1.J0431 as tb1_J0431"
        snqsk += ",tb1.J0432 as tb1_J0432"
        snqsk += ",tb1.J0441 as tb1_J0441"
        snqsk += ",tb1.J0442 as tb1_J0442"
        snqsk += ",tb1.J0451 as tb1_J0451"
        snqsk += ",tb1.J0452 as tb1_J0452"

        snqsk += ",tb1.J0511 as tb1_J0511"
        snqsk += ",tb1.J0512 as tb1_J0512"
        snqsk += ",tb1.J0531 as tb1_J0531"
        snqsk += ",tb1.J0532 as tb1_J0532"
        snqsk += ",tb1.J0541 as tb1_J0541"
        snqsk += ",tb1.J0542 as tb1_J0542"
        snqsk += ",tb1.J0551 as tb1_J0551"
        snqsk += ",tb1.J0552 as tb1_J0552"
        snqsk += ",tb1.J0521 as tb1_J0521"
        snqsk += ",tb1.J0522 as tb1_J0522"

        snqsk += ",tb1.J0113 as tb1_J0113"
        snqsk += ",tb1.J0123 as tb1_J0123"
        snqsk += ",tb1.J0133 as tb1_J0133"
        snqsk += ",tb1.J0143 as tb1_J0143"
        snqsk += ",tb1.J0153 as tb1_J0153"
        snqsk += ",tb1.J0213 as tb1_J0213"
        snqsk += ",tb1.J0223 as tb1_J0223"
        snqsk += ",tb1.J0233 as tb1_J0233"
        snqsk += ",tb1.J0243 as tb1_J0243"
        snqsk += ",tb1.J0253 as tb1_J0253"

        snqsk += ",tb1.J0313 as tb1_J0313"
        snqsk += ",tb1.J0323 as tb1_J0323"
        snqsk += ",tb1.J0333 as tb1_J0333"
        snqsk += ",tb1.J0343 as tb1_J0343"
        snqsk += ",tb1.J0353 as tb1_J0353"
        snqsk += ",tb1.J0413 as tb1_J0413"
        snqsk += ",tb1.J0423 as tb1_J0423"
        snqsk += ",tb1.J0433 as tb1_J0433"
        snqsk += ",tb1.J0443 as tb1_J0443"
        snqsk += ",tb1.J0453 as tb1_J0453"

        snqsk += ",tb1.J0523 as tb1_J0523"
        snqsk += ",tb1.J0533 as tb1_J0533"
        snqsk += ",tb1.J0543 as tb1_J0543"
        snqsk += ",tb1.J0553 as tb1_J0553"
        snqsk += ",tb1.J0513 as tb1_J0513"

        snqsk += ",tb1.J0114 as tb1_J0114"
        snqsk += ",tb1.J0124 as tb1_J0124"
        snqsk += ",tb1.J0134 as tb1_J0134"
        snqsk += ",tb1.J0144 as tb1_J0144"
        snqsk += ",tb1.J0154 as tb1_J0154"
        snqsk += ",tb1.J0214 as tb1_J0214"
        snqsk += ",tb1.J0224 as tb1_J0224"
        snqsk += ",tb1.J0234 as tb1_J0234"
        snqsk += ",tb1.J0244 as tb1_J0244"
        snqsk += ",tb1.J0254 as tb1_J0254"

        snqsk += ",tb1.J0314 as tb1_J0314"
        snqsk += ",tb1.J0324 as tb1_J0324"
        snqsk += ",tb1.J0344 as tb1_J0344"
        snqsk += ",tb1.J0354 as tb1_J0354"
        snqsk += ",tb1.J0414 as tb1_J0414"
        snqsk += ",tb1.J0424 as tb1_J0424"
        snqsk += ",tb1.J0434 as tb1_J0434"
        snqsk += ",tb1.J0444 as tb1_J0444"
        snqsk += ",tb1.J0454 as tb1_J0454"

        snqsk += ",tb1.J0524 as tb1_J0524"
        snqsk += ",tb1.J0534 as tb1_J0534"
        snqsk += ",tb1.J0544 as tb1_J0544"
        snqsk += ",tb1.J0554 as tb1_J0554"
        snqsk += ",tb1.J0514 as tb1_J0514"
        snqsk += ",tb1.J0334 as tb1_J0334"

        snqsk += ",tb1.J0115 as tb1_J0115"
        snqsk += ",tb1.J0125 as tb1_J0125"
        snqsk += ",tb1.J0135 as tb1_J0135"
        snqsk += ",tb1.J0145 as tb1_J0145"
        snqsk += ",tb1.J0155 as tb1_J0155"
        snqsk += ",tb1.J0215 as tb1_J0215"
        snqsk += ",tb1.J0225 as tb1_J0225"
        snqsk += ",tb1.J0235 as tb1_J0235"
        snqsk += ",tb1.J0245 as tb1_J0245"
        snqsk += ",tb1.J0255 as tb1_J0255"

        snqsk += ",tb1.J0315 as tb1_J0315"
        snqsk += ",tb1.J0325 as tb1_J0325"
        snqsk += ",tb1.J0345 as tb1_J0345"
        snqsk += ",tb1.J0355 as tb1_J0355"
        snqsk += ",tb1.J0415 as tb1_J0415"
        snqsk += ",tb1.J0425 as tb1_J0425"
        snqsk += ",tb1.J0435 as tb1_J0435"
        snqsk += ",tb1.J0445 as tb1_J0445"
        snqsk += ",tb1.J0455 as tb1_J0455"

        snqsk += ",tb1.J0525 as tb1_J0525"
        snqsk += ",tb1.J0535 as tb1_J0535"
        snqsk += ",tb1.J0545 as tb1_J0545"
        snqsk += ",tb1.J0555 as tb1_J0555"
        snqsk += ",tb1.J0515 as tb1_J0515"
        snqsk += ",tb1.J0335 as tb1_J0335"

        snqsk += ",tb1.J0116 as tb1_J0116"
        snqsk += ",tb1.J0126 as tb1_J0126"
        snqsk += ",tb1.J0136 as tb1_J0136"
        snqsk += ",tb1.J0146 as tb1_J0146"
        snqsk += ",tb1.J0156 as tb1_J0156"
        snqsk += ",tb1.J0216 as tb1_J0216"
        snqsk += ",tb1.J0226 as tb1_J0226"
        snqsk += ",tb1.J0236 as tb1_J0236"
        snqsk += ",tb1.J0246 as tb1_J0246"
        snqsk += ",tb1.J0256 as tb1_J0256"

        snqsk += ",tb1.J0316 as tb1_J0316"
        snqsk += ",tb1.J0326 as tb1_J0326"
        snqsk += ",tb1.J0346 as tb1_J0346"
        snqsk += ",tb1.J0356 as tb1_J0356"
        snqsk += ",tb1.J0416 as tb1_J0416"
        snqsk += ",tb1.J0426 as tb1_J0426"
        snqsk += ",tb1.J0436 as tb1_J0436"
        snqsk += ",tb1.J0446 as tb1_J0446"
        snqsk += ",tb1.J0456 as tb1_J0456"

        snqsk += ",tb1.J0526 as tb1_J0526"
        snqsk += ",tb1.J0536 as tb1_J0536"
        snqsk += ",tb1.J0546 as tb1_J0546"
        snqsk += ",tb1.J0556 as tb1_J0556"
        snqsk += ",tb1.J0516 as tb1_J0516"
        snqsk += ",tb1.J0336 as tb1_J0336"

        ' A correlated subquery that returns the same insurer name as hm1.HNM, exposed under the
        ' alias HNAME.
        snqsk += ",(select HNM from 保険者マスタ where "
        snqsk += " TCD=tb1.TCD  and "
        snqsk += " HCD=tb1.HCD) as HNAME"
        ' GetWarekiR output, with spaces removed, is embedded as a string literal, so every row
        ' carries the same label for gﾈﾝﾄﾞ and the following years.
        snqsk += ",'" + cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"  '当該年度
        snqsk += ",'" + cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"    '当該年度＋1年
        snqsk += ",'" + cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2"    '当該年度＋2年
        snqsk += ",'" + cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3"    '当該年度＋3年
        snqsk += ",'" + cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4"    '当該年度＋4年
        snqsk += ",'" + cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5"    '当該年度＋5年

        ' The same labels for the five years before gﾈﾝﾄﾞ, from one year back to five years back.
        snqsk += ",'" + cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"   '当該年度の前年度-1
        snqsk += ",'" + cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"   '当該年度の前年度-2
        snqsk += ",'" + cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03"   '当該年度の前年度-3
        snqsk += ",'" + cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04"   '当該年度の前年度-4
        snqsk += ",'" + cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"   '当該年度の前年度-5


        snqsk += ", hm1.TNM as hm1_TNM"
        snqsk += ", hm1.HNM as hm1_HNM"
        snqsk += ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive and hcd otherwise, as three digits. For example, oldhcd
        ' 0 with hcd 42 gives '042', and oldhcd 7 gives '007'.
        snqsk += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        snqsk += ", jm1.印刷F as jm1_印刷F"
        snqsk += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        snqsk += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        snqsk += ", gm1.GENGO as gm1_GENGO"
        snqsk += ", gm1.SDATE as gm1_SDATE"
        snqsk += ", gm2.GENGO as gm2_GENGO"
        snqsk += ", gm2.SDATE as gm2_SDATE"
        snqsk += ", gm3.GENGO as gm3_GENGO"
        snqsk += ", gm3.SDATE as gm3_SDATE"

        Dim ymd2 As Date
        ' And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. Those values step
        ' three months back and all others two. For example, with gﾈﾝｹﾞﾂ 2017-06-01, HCD 5 gives
        ' 2017-03-01 and HCD 400 gives 2017-04-01. IIf evaluates both DateAdd calls every time.
        ymd2 = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The & operator converts ymd2 with the default Date-to-string conversion, not a fixed
        ' format.
        snqsk += ",'" & ymd2 & "' as stuki"

        snqsk += " from JISY1011 as tb1"

        snqsk += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and "
        snqsk += " hm1.HCD = tb1.HCD"

        snqsk += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping by every selected column makes this subquery a distinct list, and only DIV='J'
        ' rows join. If several distinct status rows match one tb1 row, that row appears once for
        ' each match.
        snqsk += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Picks the GENGO row whose SDATE..EDATE range contains gﾈﾝﾄﾞ, given as yyyyMMdd text.
        ' When no row contains it, the gm1 columns are null.
        snqsk += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        ' Same era lookup, applied to gﾈﾝｹﾞﾂ.
        snqsk += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        ' Same era lookup, applied to the ymd2 computed above.
        snqsk += " left join GENGO as gm3 on gm3.SDATE <= '" + ymd2.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + ymd2.ToString("yyyyMMdd") + "'"


        ' gﾈﾝﾄﾞ is converted with the default Date-to-string conversion here, unlike the yyyyMMdd
        ' format used in the joins.
        snqsk += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"

        snqsk += "   and   tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Two alternatives: either the fixed HCD when gikbn1 is 0, or any HCD flagged SEL = 1 in
        ' 保険者マスタ when gikbn1 is 1.
        snqsk += "   and   ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        snqsk += "   and    " + gikbn1.ToString() + " = 0)"
        snqsk += " or ( (select SEL from 保険者マスタ where  " + "TCD = tb1.TCD"
        snqsk += "   and   HCD = tb1.HCD)  = 1   and    " + gikbn1.ToString() + "= 1))"
        ' Applies to both alternatives. With gikbn1 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 300 to 887, for
        ' example 5 or 999, the result is empty.
        snqsk += "   and   tb1.HCD between 300 and 887"
        snqsk += "   and   tb1.DIV = 00"
        ' Rows reach the report in HCD order.
        snqsk += " ORDER BY tb1.hcd "

        snqsk += ";"

        Return snqsk
    End Function

    ''' <summary>
    ''' 確認ダイアログ表示
    ''' </summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Wraps the two messages in a script block whose alert shows them on separate lines.
        Dim Msga As String
        Msga = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks, so an exception message cannot
        ' end the single-quoted literal early.
        Msga = Msga & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        Msga = Msga & "<" & "/script>"
        ' The script is written into the response at its current point, ahead of the page markup
        ' when called from Page_Load.
        Response.Write(Msga)

    End Sub
End Class
