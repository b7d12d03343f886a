' Builds one PDF report for the session's fiscal year, prefecture, insurer and data type, and
' streams it back as the whole HTTP response. Page_Load first copies the session parameters into
' the page fields, then calls Sql_Select_Set, which reads those fields to build the query, so the
' copy has to come first. The query result is bound to the local report definition, rendered to
' PDF bytes and written to the response, and the database connection is closed in every case.
' Errors other than the response-ending thread abort come back to the browser as a script alert
' built by JMsgBox.
Imports System.Data
Imports System.Threading
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web
Imports Microsoft.Reporting.WebForms

Public Class J090122印
    Inherits System.Web.UI.Page

    '-----------------------------------------------------------------------------------------------------
    '　共通規定
    '-----------------------------------------------------------------------------------------------------
    Private guserid As String                               'ユーザＩＤ
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                         '都道府県番号
    ''' <summary>
    ''' Used twice: as the tb1.HCD filter when gikbn1 is 0, and to pick whether stuki lies two or
    ''' three months before gﾈﾝｹﾞﾂ.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                             '保険者番号
    ''' <summary>
    ''' Base date for the gm2 era lookup and for the month shift that gives stuki.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date                                  '年月
    ''' <summary>
    ''' Filters tb1.NENDO, drives the gm1 era lookup and anchors the eleven Wareki columns, which
    ''' run from five years before to five years after it.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date                                    '年度
    Private gdiv As Integer                                 'データ区分
    Private gmenu As String                                 'メニュー
    ''' <summary>
    ''' Picks the insurer filter in Sql_Select_Set. 0 matches only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 matches every
    ''' insurer whose master row has SEL = 1, and any other value matches no rows.
    ''' </summary>
    Private gikbn1 As Integer                               'クライアント用
    Private gikbn2 As Integer                               '帳票作成区分 0:個別作成 1:広域一括作成
    Private gikbn3 As Integer                               '帳票作成区分 0:個別作成(県単位) 1:個別作成(保険者) 2:一括作成
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String

    Private gupdchk(8) As String

    ''' <summary>
    ''' Supplies GetWarekiR, which turns each year offset into the Wareki text embedded in the
    ''' query.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Holds the parameter set taken from Session("Param") and is read only in Page_Load.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object,
                            ByVal e As System.EventArgs) Handles Me.Load

        ' A missing session parameter set is treated as a timed-out login.
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response by throwing
            ' ThreadAbortException. This call sits outside the Try, so nothing below runs without
            ' parameters.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These copies must be made before Sql_Select_Set is called, because it reads only the
        ' fields and never pm.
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

        'reportviewerの場所取得
        Dim MapPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' The Finally block disconnects this object, so it is created outside the Try and exists
        ' even if Connect fails.
        Dim report As OdbcDbIf = New OdbcDbIf
        Dim dts As New DataSet("DataSet1")
        Dim rd As ReportDataSource = New ReportDataSource()

        ' SQL作成
        Dim strSQL As String = Sql_Select_Set()

        Try

            '接続
            report.Connect("kokuho", "kokuho", "kokuho", -1)

            ' データを取得
            dts = report.ExecuteSql3(strSQL, -1)

            'クリア
            ReportViewer1.Reset()

            ' The report definition is loaded from the application root that MapPath resolved
            ' above.
            ReportViewer1.LocalReport.ReportPath = MapPath & "J090122印.rdlc"
            ' The name must match the data set name declared inside the .rdlc file, or local
            ' rendering cannot find its data.
            rd.Name = "DataSet1"
            rd.Value = dts.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)

            ' The format is "PDF", and the device info and output parameters are left as Nothing,
            ' so the renderer's defaults apply.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing,
                                      Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            ' The raw PDF bytes are sent as the whole body, so nothing else may be written to the
            ' response before them.
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException, which the first Catch takes and ignores,
            ' so a successful render is not reported as an error.
            Response.End()


            dts.Dispose()
            rd = Nothing

        Catch thx As ThreadAbortException
            '何もしない

        Catch ex As Exception
            ' Any other failure (connection, SQL or rendering) is reported as an alert labelled
            ' with the method name, followed by the exception message.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' Runs on success, on the Response.End abort and on failure alike, so the connection
            ' is closed on every path after Connect is attempted.
            report.Disconnect()
        End Try

    End Sub


    ''' <summary>
    ''' Builds the whole SELECT as one string in the implicit return variable, embedding the page
    ''' fields as literals. Each line appends a leading comma after the first column, so the order
    ''' of the appends is the column order.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        '共通
        Sql_Select_Set = ""

        ' The tb1 columns follow the pattern J0 + group (2, 3 or 5) + row (1 to 5) + column (1 to
        ' 6), each aliased with the tb1_ prefix that the report reads.
        Sql_Select_Set = Sql_Select_Set & "select "
        '共通
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0211 as tb1_J0211"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0212 as tb1_J0212"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0221 as tb1_J0221"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0222 as tb1_J0222"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0231 as tb1_J0231"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0232 as tb1_J0232"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0241 as tb1_J0241"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0242 as tb1_J0242"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0251 as tb1_J0251"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0252 as tb1_J0252"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0311 as tb1_J0311"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0312 as tb1_J0312"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0321 as tb1_J0321"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0322 as tb1_J0322"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0331 as tb1_J0331"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0332 as tb1_J0332"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0341 as tb1_J0341"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0342 as tb1_J0342"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0351 as tb1_J0351"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0352 as tb1_J0352"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0511 as tb1_J0511"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0512 as tb1_J0512"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0531 as tb1_J0531"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0532 as tb1_J0532"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0541 as tb1_J0541"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0542 as tb1_J0542"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0551 as tb1_J0551"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0552 as tb1_J0552"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0521 as tb1_J0521"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0522 as tb1_J0522"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0213 as tb1_J0213"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0223 as tb1_J0223"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0233 as tb1_J0233"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0243 as tb1_J0243"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0253 as tb1_J0253"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0313 as tb1_J0313"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0323 as tb1_J0323"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0333 as tb1_J0333"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0343 as tb1_J0343"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0353 as tb1_J0353"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0513 as tb1_J0513"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0523 as tb1_J0523"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0533 as tb1_J0533"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0543 as tb1_J0543"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0553 as tb1_J0553"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0214 as tb1_J0214"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0224 as tb1_J0224"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0234 as tb1_J0234"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0244 as tb1_J0244"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0254 as tb1_J0254"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0314 as tb1_J0314"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0324 as tb1_J0324"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0334 as tb1_J0334"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0344 as tb1_J0344"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0354 as tb1_J0354"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0514 as tb1_J0514"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0524 as tb1_J0524"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0534 as tb1_J0534"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0544 as tb1_J0544"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0554 as tb1_J0554"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0215 as tb1_J0215"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0225 as tb1_J0225"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0235 as tb1_J0235"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0245 as tb1_J0245"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0255 as tb1_J0255"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0315 as tb1_J0315"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0325 as tb1_J0325"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0335 as tb1_J0335"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0345 as tb1_J0345"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0355 as tb1_J0355"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0515 as tb1_J0515"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0525 as tb1_J0525"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0535 as tb1_J0535"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0545 as tb1_J0545"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0555 as tb1_J0555"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0216 as tb1_J0216"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0226 as tb1_J0226"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0236 as tb1_J0236"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0246 as tb1_J0246"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0256 as tb1_J0256"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0316 as tb1_J0316"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0326 as tb1_J0326"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0336 as tb1_J0336"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0346 as tb1_J0346"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0356 as tb1_J0356"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0516 as tb1_J0516"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0526 as tb1_J0526"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0536 as tb1_J0536"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0546 as tb1_J0546"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0556 as tb1_J0556"

        '**add start 2022/09/20**
        Sql_Select_Set = Sql_Select_Set & ",(select HNM from 保険者マスタ where "
        ' The correlated subquery takes the insurer name from the master row that matches the same
        ' TCD and HCD as the current tb1 row.
        Sql_Select_Set = Sql_Select_Set & " TCD=tb1.TCD "
        Sql_Select_Set = Sql_Select_Set & " and  HCD=tb1.HCD) as HNAME"

        '**add end 2022/09/20**
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Each Wareki column is computed in VB, not by the database. For example, Wareki3 is
        ' GetWarekiR of gﾈﾝﾄﾞ plus three years, with its spaces removed, and is quoted into the
        ' SELECT as a constant repeated on every row.
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        Sql_Select_Set = Sql_Select_Set & ", hm1.TNM as hm1_TNM"
        Sql_Select_Set = Sql_Select_Set & ", hm1.HNM as hm1_HNM"

        Sql_Select_Set = Sql_Select_Set & ", tm1.TNM as tm1_TNM"

        '**modify start 2022/09/21**
        Sql_Select_Set = Sql_Select_Set & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '**modify end 2022/09/21**

        Sql_Select_Set = Sql_Select_Set & ", jm1.印刷F as jm1_印刷F"
        ' The check date and time come from the jm1 join and are null when 状況F has no row for this
        ' key.
        Sql_Select_Set = Sql_Select_Set & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the HH24:MI:SS part of the check time is passed to the report.
        Sql_Select_Set = Sql_Select_Set & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        Sql_Select_Set = Sql_Select_Set & ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm1.SDATE as gm1_SDATE"

        Sql_Select_Set = Sql_Select_Set & ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm2.SDATE as gm2_SDATE"

        Sql_Select_Set = Sql_Select_Set & ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm3.SDATE as gm3_SDATE"

        'UPD START 2022-04-08
        Dim mDate As Date
        ' And binds tighter than Or, so the test is (1 to 299) Or 0 Or 999. IIf evaluates both
        ' DateAdd calls and returns an Object that is converted to Date. For example, with gﾈﾝｹﾞﾂ
        ' = 2021-06-01, insurer 5 gives 2021-03-01 and insurer 300 gives 2021-04-01.
        mDate = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' mDate is embedded with Date's default string conversion, not the yyyyMMdd format used
        ' for the era joins below.
        Sql_Select_Set = Sql_Select_Set & ",'" & mDate & "' as stuki"
        'UPD END 2022-04-08

        Sql_Select_Set = Sql_Select_Set & " from JISY1011 as tb1"
        Sql_Select_Set = Sql_Select_Set & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql_Select_Set = Sql_Select_Set & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping by every selected column yields distinct status rows. If more than one distinct
        ' combination exists for a year, prefecture, insurer and DIV 'J', each tb1 row appears
        ' once per combination.
        Sql_Select_Set = Sql_Select_Set & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間)"
        Sql_Select_Set = Sql_Select_Set & " as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='" & "J" & "'"

        ' The three GENGO joins do not relate to tb1. Each one finds the era whose SDATE to EDATE
        ' range covers its date, compared as yyyyMMdd strings, and gives nulls when no era covers
        ' that date.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm3 on gm3.SDATE <= '" & mDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & mDate.ToString("yyyyMMdd") & "'"

        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"                                    '年度
        Sql_Select_Set = Sql_Select_Set & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()                               '都道府県
        ' gikbn1 is compared with 0 or 1 inside the SQL itself, so a single statement serves both
        ' the single-insurer and the SEL-flagged selection.
        Sql_Select_Set = Sql_Select_Set & "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "   and    " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where "                                '保険者
        Sql_Select_Set = Sql_Select_Set & " TCD = tb1.TCD  "
        Sql_Select_Set = Sql_Select_Set & " and   HCD = tb1.HCD) "
        Sql_Select_Set = Sql_Select_Set & " = 1   and    " & gikbn1.ToString() & "= 1))"
        ' This range applies on top of the insurer filter. With gikbn1 = 0, an insurer number
        ' outside 300 to 887 returns no rows.
        Sql_Select_Set = Sql_Select_Set & "   and   tb1.HCD between 300 and 887"                                  '他帳票対応　20220120
        ' 03 is appended unquoted, so the database compares DIV with a numeric literal.
        Sql_Select_Set = Sql_Select_Set & "   and   tb1.DIV = " & "03"                                        'データ区分
        ' Rows reach the report sorted by insurer code.
        Sql_Select_Set = Sql_Select_Set & " ORDER BY tb1.hcd "
        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

    ''' <summary>
    ''' Writes an inline script that shows both texts in one alert, separated by a newline.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strScript As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and control characters in each part,
        ' so the text stays inside the single-quoted JavaScript literal. The "\n" between the two
        ' parts is a literal backslash-n that JavaScript reads as a line break.
        strScript += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        ' The closing tag is split into two strings and joined at run time.
        strScript += "<" & "/script>"
        Response.Write(strScript)
    End Sub

End Class
