' Renders a stored report as a PDF download for the current session. Page_Load copies the values
' in Session("Param") into page fields. Sql_Select_Set builds one SELECT from those fields, and
' the first result table becomes data source "DataSet1" of the local report J06031Z印.rdlc. The
' rendered bytes replace the page output. Errors other than the thread abort that ends the
' response come back to the browser through JMsgBox as a script alert.
Option Explicit On

Imports Microsoft.Reporting.WebForms

Public Class J06031Z印
    Inherits System.Web.UI.Page

    '*******************************************************************************************************
    '機能説明    : 起動処理                                                                               *
    '引数　      :                                                                                        *
    '戻り値      :                                                                                        *
    '機能　      :                                                                                        *
    '備考　      :                                                                                        *
    '*******************************************************************************************************

    Dim guserid As String                  'ログインユーザーID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer            '共通取得　都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer               '共通取得　保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                          '共通取得　年月(和暦の場合も西暦変換して取得)
    Dim gﾈﾝﾄﾞ As Date                          '共通取得　年度
    Dim gdiv As Integer                         '共通取得　帳票区分
    Dim gmenu As String                         '共通取得　選択されたﾒﾆｭｰ
    Dim gikbn1 As Integer                       '共通取得　事業体取得区分1
    Dim gikbn2 As Integer                       '共通取得　事業体取得区分2
    Dim gikbn3 As Integer                       '共通取得　事業体取得区分3
    Dim gskbn1 As String                        '共通取得　集計区分1
    Dim gskbn2 As String                        '共通取得　集計区分2
    Dim gskbn3 As String                        '共通取得　集計区分3
    ''' <summary>
    ''' Set in Page_Load by joining the formatted parameters, for example year 2015, year-month
    ''' 2016-03, numbers 7 and 5, and gdiv 2 give "20152016030700502".
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' The upper bound 8 gives nine elements, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String


    Dim cm As New ClsCommon
    ''' <summary>
    ''' Stays Nothing until Page_Load takes it from Session("Param").
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = Nothing

    ''' <summary>
    ''' Does all the work on every request, postbacks included: it reads the parameters, queries,
    ''' renders and ends the response, so the page never renders its own markup on success.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the request by aborting the thread. This
            ' happens outside the Try, so the code below never runs with pm still Nothing.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' A Session value of another type throws here, outside the Try, and is not turned into
            ' an alert.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Every value Sql_Select_Set reads comes from these fields, so all the copies must finish
        ' before the SQL is built below.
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

        Dim ofile As String
        ' MapPath of the application root with a trailing slash, so the report file name can be
        ' appended directly.
        ofile = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")


        Dim OdbcDb As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource

        Dim selstr As String

        ' Built before the Try, so an exception while composing the SQL is not caught by the page
        ' handler.
        selstr = Sql_Select_Set()


        Try

            ' Opened inside the Try so the Finally disconnects even when Connect or the query
            ' fails.
            OdbcDb.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            ds = OdbcDb.ExecuteSql3(selstr, -1)


            '帳票定義ファイルパスとファイル名
            ReportViewer1.Reset()
            ' Reset clears the previous report settings before the path and data source are set.
            ' The file must sit in the application root.
            ReportViewer1.LocalReport.ReportPath = ofile & "J06031Z印.rdlc"

            '取得したデータをRecordSource設定
            rds.Name = "DataSet1"
            ' Only the first table is used. An empty result renders a report with no detail rows,
            ' and a result with no table throws and is shown as an alert.
            rds.Value = ds.Tables(0)

            ' The name "DataSet1" must match the dataset name inside the .rdlc, or the report
            ' cannot bind its data.
            ReportViewer1.LocalReport.DataSources.Add(rds)


            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamIds As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Passing Nothing as device info uses the PDF renderer's defaults. The out arguments
            ' are filled by Render and not used afterwards.
            Dim bytes As Byte() = Me.ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamIds, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException, so the two lines after it do not run on
            ' success. The empty Catch below keeps that abort from reaching the alert handler.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            '例外が発生した時の処理
            JMsgBox("Page_Load", ex.Message)
        Finally
            OdbcDb.Disconnect()
        End Try


    End Sub

    ''' <summary>
    ''' Concatenates one SELECT with parameter values embedded as literals. It selects the JISY07031
    ''' columns, computed era dates, several GENGO lookups and a status row per record.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""
        '--追加　2016/1/28

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J2201 as tb1_J2201"
        strSQL = strSQL & ",tb1.J2202 as tb1_J2202"
        strSQL = strSQL & ",tb1.J2205 as tb1_J2205"
        strSQL = strSQL & ",tb1.J2207 as tb1_J2207"
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.J2208 as tb1_J2208"
        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204008 as tb1_J204008"
        strSQL = strSQL & ",tb1.J204009 as tb1_J204009"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204108 as tb1_J204108"
        strSQL = strSQL & ",tb1.J204109 as tb1_J204109"
        strSQL = strSQL & ",tb1.J204201 as tb1_J204201"
        strSQL = strSQL & ",tb1.J204202 as tb1_J204202"
        strSQL = strSQL & ",tb1.J204203 as tb1_J204203"
        strSQL = strSQL & ",tb1.J204204 as tb1_J204204"
        strSQL = strSQL & ",tb1.J204205 as tb1_J204205"
        strSQL = strSQL & ",tb1.J204206 as tb1_J204206"
        strSQL = strSQL & ",tb1.J204207 as tb1_J204207"
        strSQL = strSQL & ",tb1.J204208 as tb1_J204208"
        strSQL = strSQL & ",tb1.J204209 as tb1_J204209"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204408 as tb1_J204408"
        strSQL = strSQL & ",tb1.J204409 as tb1_J204409"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J204508 as tb1_J204508"
        strSQL = strSQL & ",tb1.J204509 as tb1_J204509"
        strSQL = strSQL & ",tb1.J204701 as tb1_J204701"
        strSQL = strSQL & ",tb1.J204702 as tb1_J204702"
        strSQL = strSQL & ",tb1.J204703 as tb1_J204703"
        strSQL = strSQL & ",tb1.J204704 as tb1_J204704"
        strSQL = strSQL & ",tb1.J204705 as tb1_J204705"
        strSQL = strSQL & ",tb1.J204706 as tb1_J204706"
        strSQL = strSQL & ",tb1.J204707 as tb1_J204707"
        strSQL = strSQL & ",tb1.J204708 as tb1_J204708"
        strSQL = strSQL & ",tb1.J204709 as tb1_J204709"
        strSQL = strSQL & ",tb1.J204801 as tb1_J204801"
        strSQL = strSQL & ",tb1.J204802 as tb1_J204802"
        strSQL = strSQL & ",tb1.J204803 as tb1_J204803"
        strSQL = strSQL & ",tb1.J204804 as tb1_J204804"
        strSQL = strSQL & ",tb1.J204805 as tb1_J204805"
        strSQL = strSQL & ",tb1.J204806 as tb1_J204806"
        strSQL = strSQL & ",tb1.J204807 as tb1_J204807"
        strSQL = strSQL & ",tb1.J204808 as tb1_J204808"
        strSQL = strSQL & ",tb1.J204809 as tb1_J204809"
        strSQL = strSQL & ",gm10.GENGO as gm10_GENGO"
        ' Era year = the year of J0012 minus the first four digits of the covering GENGO.SDATE,
        ' plus 1. For example, J0012 2016-04-01 with SDATE starting "2000" gives 2016-2000+1 = 17,
        ' output as "17年4月1日".
        strSQL = strSQL & ",to_char(to_number(to_char(tb1.J0012,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0012,'FMMM月FMDD日') as gm10_WAREKI"
        strSQL = strSQL & ",gm11.GENGO as gm11_GENGO"
        strSQL = strSQL & ",to_char(to_number(to_char(tb1.J0021,'YYYY'),'9999') - to_number(substr(gm11.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0021,'FMMM月FMDD日') as gm11_WAREKI"
        ' The scalar subquery yields NULL when no master row matches TCD and HCD.
        strSQL = strSQL & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Each Wareki column is a constant string, the result of cm.GetWareki for gﾈﾝﾄﾞ shifted by
        ' 0, +1..+5 or -1..-5 years with spaces removed. It is the same on every row.
        strSQL = strSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' Prints oldhcd when it is positive, otherwise hcd, zero-padded to three digits. For
        ' example, oldhcd 0 and hcd 45 give "045", and oldhcd 12 gives "012".
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        '異日区分（集計月判定用）
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Implicit Date-to-String conversion follows the current culture, unlike the gm3 join
        ' below, which uses yyyyMMdd.
        strSQL = strSQL & ",'" & stuki & "' as stuki"

        strSQL = strSQL & " from JISY07031 as tb1"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' GROUP BY reduces 状況F to distinct rows, and only DIV='J' rows join. Two distinct rows for
        ' one NENDO/TCD/HCD produce two output rows for the same record.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Selects the GENGO row whose SDATE..EDATE range covers the date. The yyyyMMdd strings
        ' compare in the same order as dates. With no match, the gm columns are NULL but the row
        ' stays.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"


        ' Same covering-range lookup, evaluated per row for J0012 and J0021, feeding the computed
        ' era dates above.
        strSQL = strSQL & " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0012, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0012, 'YYYYMMDD')"
        strSQL = strSQL & " left join GENGO As gm11 On gm11.SDATE <= to_char(tb1.J0021, 'YYYYMMDD') AND gm11.EDATE >= to_char(tb1.J0021, 'YYYYMMDD')"

        ' gikbn1 = 0 keeps only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 = 1 keeps every HCD whose master SEL is
        ' 1. Any other value matches nothing. HCD must also fall in 300..887, so gikbn1 0 with
        ' number 150 returns no rows.
        strSQL = strSQL & " " &
            " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
            " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
            " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " &
            " and  tb1.HCD between 300 and 887 " &
            " and  tb1.DIV = 02"
        ' Rows reach the report in HCD order.
        strSQL = strSQL & " order by tb1.hcd"
        strSQL = strSQL & ";"

        Sql_Select_Set = strSQL
    End Function
    '*******************************************************************************************************
    '機能説明    : JavaScript的なMSGBOX
    '引数　      : pMsg1　－　検索条件の項目名称
    '            : pMsg2　－　メッセージ
    '戻り値      :
    '機能　      :
    '備考　      :
    '*******************************************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim vMsg As String
        vMsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters so the messages stay inside
        ' the alert string. The literal \n becomes a line break between the two parts in
        ' JavaScript.
        vMsg = vMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        vMsg = vMsg & "<" & "/script>"
        ' Response.Write during Page_Load places the script ahead of the page's rendered markup.
        Response.Write(vMsg)

    End Sub

End Class
