' Builds a PDF report for each request from the search parameters held in the session and sends it
' straight back to the browser. Page_Load copies the session fields into the g-prefixed fields,
' and then Sql_Select_Set reads them to build one SELECT over JISK04B joined with the insurer,
' prefecture, status and GENGO tables. The query result is bound to JK44B印.rdlc and rendered as
' PDF. Sql_Select_Set depends on those fields, so it must run after the session copy. Errors are
' shown to the user through JMsgBox as a browser alert.
Imports System.Web.UI

Public Class JK44B印
    Inherits System.Web.UI.Page

    '変数の定義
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
    ''' <summary>
    ''' Supplies GetWareki, which Sql_Select_Set uses for the era-year text columns.
    ''' </summary>
    Private cm As New ClsCommon
    ''' <summary>
    ''' Refilled from Session("Param") on every load, because nothing on this page keeps state
    ''' between requests.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct = Nothing

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        'セッション情報の取得
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so the field copies below run
            ' only when the session holds parameters.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        'セッションからデータ取得
        guserid = pm.guserid             'ユーザーＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ   '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ   '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ   '健診対象年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ     '健診対象年度
        gdiv = pm.gdiv          '事業コード
        gmenu = pm.gmenu           'メニュー(1:保険者 2:支部 3:国保組合)
        gikbn1 = pm.gikbn1         '都道府県移管区分
        gikbn2 = pm.gikbn2         '都道府県移管区分
        gikbn3 = pm.gikbn3         '都道府県移管区分

        gskbn1 = pm.gskbn1         '資格取得状況区分
        gskbn2 = pm.gskbn2         '健診実施状況区分
        gskbn3 = pm.gskbn3         '結果送付状況区分

        'データーチェック用キー(年度 + 年月 + 都道府県番号 + 保険者番号 +事業コード)
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Maps the application root with a trailing slash, since the report file name is appended
        ' below without a separator.
        Dim strSubReportPass As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        'メインプログラム
        Dim odbObj As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")

        '印刷
        Dim sqlCmd As String
        Dim rpds As New Microsoft.Reporting.WebForms.ReportDataSource

        'SELECT 文の編集
        sqlCmd = Sql_Select_Set()

        '接続
        Try
            ' The connection is opened inside Try so that Finally disconnects it on success, on
            ' abort and on error alike.
            odbObj.Connect("kokuho", "kokuho", "<password>", -1)
            '検索
            ds = odbObj.ExecuteSql3(sqlCmd, -1)
            'Form印刷
            ReportViewer1.Reset()
            ' The Reset just above drops any earlier report definition and data sources, so only
            ' the source added below is bound.
            ReportViewer1.LocalReport.ReportPath = strSubReportPass + "JK44B印.rdlc"

            ' The name must equal the dataset name declared in the rdlc. Table 0 is the single
            ' result set of the query.
            rpds.Name = "DataSet1" 'dsc.xsdのDataset1に一致させる
            rpds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rpds)
            ' Rendering to "PDF" with no device info returns the whole report as one byte array.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException. The empty catch
            ' below absorbs it so it is not alerted as an error.
            Response.End()

            ds.Dispose()
            rpds = Nothing
            Exit Sub

        Catch ex1 As System.Threading.ThreadAbortException

        Catch ex As Exception
            '例外が発生した時の処理
            JMsgBox("Page_Load", ex.Message)

        Finally
            odbObj.Disconnect()
        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Returns the full SQL text, with all parameters written inline as literals. Rows are ordered
    ''' by tb1.hcd.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""
        Sql_Select_Set = "select "

        Sql_Select_Set += " tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set += ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set += ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set += ",tb1.NENDO as tb1_NENDO"

        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set += ",tb1.J0012 as tb1_J0012"

        Sql_Select_Set += ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set += ",tb1.J0062 as tb1_J0062"

        Sql_Select_Set += ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set += ",tb1.J0072 as tb1_J0072"

        Sql_Select_Set += ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set += ",tb1.J0082 as tb1_J0082"

        Sql_Select_Set += ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set += ",tb1.J0102 as tb1_J0102"

        ' These subqueries run once per row against the same insurer key used by the hm1 join.
        Sql_Select_Set += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        Sql_Select_Set += ",(select DIV from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as DIV"


        '　年度　和暦
        Sql_Select_Set += ",'" & cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 hold the following years and Wareki01 to Wareki05 the preceding ones,
        ' each with its spaces removed. For example, with gﾈﾝﾄﾞ 2020-04-01, the +1 step converts
        ' 2021-04-01.
        Sql_Select_Set += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 1, (gﾈﾝﾄﾞ)))).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 2, (gﾈﾝﾄﾞ)))).Replace(" ", "") & "' as Wareki2"
        Sql_Select_Set += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 3, (gﾈﾝﾄﾞ)))).Replace(" ", "") & "' as Wareki3"
        Sql_Select_Set += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 4, (gﾈﾝﾄﾞ)))).Replace(" ", "") & "' as Wareki4"
        Sql_Select_Set += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 5, (gﾈﾝﾄﾞ)))).Replace(" ", "") & "' as Wareki5"

        Sql_Select_Set += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -1, (gﾈﾝﾄﾞ)))).Replace(" ", "") & "' as Wareki01"  '和暦
        Sql_Select_Set += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -2, (gﾈﾝﾄﾞ)))).Replace(" ", "") & "' as Wareki02"  '和暦
        Sql_Select_Set += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -3, (gﾈﾝﾄﾞ)))).Replace(" ", "") & "' as Wareki03"  '和暦
        Sql_Select_Set += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -4, (gﾈﾝﾄﾞ)))).Replace(" ", "") & "' as Wareki04"  '和暦
        Sql_Select_Set += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -5, (gﾈﾝﾄﾞ)))).Replace(" ", "") & "' as Wareki05"  '和暦


        Sql_Select_Set += ", hm1.TNM as hm1_TNM"
        Sql_Select_Set += ", hm1.HNM as hm1_HNM"
        Sql_Select_Set += ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer number when it is positive and the current one otherwise, padded
        ' to three digits. For example, hcd 5 with oldhcd 0 gives '005'.
        Sql_Select_Set += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql_Select_Set += ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql_Select_Set += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        Sql_Select_Set += ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set += ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set += ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set += ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set += ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set += ", gm3.SDATE as gm3_SDATE"

        ' In VB, And binds tighter than Or, so the test reads as 1–299, or 0, or 999. With gﾈﾝｹﾞﾂ
        ' 2020-06-01, number 150 gives 2020-03-01 and number 400 gives 2020-04-01.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is inlined through the default Date-to-String conversion, so its text follows
        ' the server culture.
        Sql_Select_Set += ",'" & stuki & "' as stuki"

        Sql_Select_Set += " from JISK04B as tb1"
        Sql_Select_Set += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql_Select_Set += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column folds duplicate status rows into one. Only rows with
        ' DIV 'J' are joined.
        Sql_Select_Set += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        'match key set
        Sql_Select_Set += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Each GENGO join picks the era whose SDATE–EDATE range covers the year start, the target
        ' month or stuki. The dates are compared as yyyyMMdd strings.
        Sql_Select_Set += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        Sql_Select_Set += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"

        Sql_Select_Set += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        ' When gikbn1 is 0, only the chosen insurer is returned. When it is 1, every insurer in
        ' the prefecture whose SEL is 1 is returned. Any other value matches no rows.
        Sql_Select_Set += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' This range applies on top of the insurer filter above, so a chosen insurer outside
        ' 300–887 yields an empty report.
        Sql_Select_Set += "  and  tb1.HCD between 300 and 887"

        Sql_Select_Set += " ORDER BY tb1.hcd "
        Sql_Select_Set += ";"

    End Function

    ''' <summary>
    ''' Writes an inline script that shows both texts in one alert on two lines.
    ''' JavaScriptStringEncode escapes quotes and control characters so each text stays inside the
    ''' single-quoted literal.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim smessage As String = "<script language=javascript>"
        smessage += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        smessage += "</script>"
        Response.Write(smessage)
        Exit Sub
    End Sub


End Class
