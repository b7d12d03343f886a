' Produces a PDF report for one fiscal year, month, prefecture and insurer, using parameters that
' an earlier page left in the session. Page_Load copies the session's Param_Struct into the page
' fields. It then calls Sql_Select_Set, which reads those fields and embeds them as literals in
' one SELECT over JISY1011 and its master tables. The first result table is bound to
' ReportViewer1's local rdlc report, rendered to PDF bytes and written to the response, which
' Response.End then ends. Any other error is shown to the browser as a script alert through
' JMsgBox, and the database connection is closed in every case.
Imports Microsoft.Reporting.WebForms
Imports System.Data
Imports System.Data.Odbc

Public Class J090121印
    Inherits System.Web.UI.Page
    Private guserid As String

    ''' <summary>
    ''' These fields are refilled from the session on each Page_Load. Sql_Select_Set reads them, so
    ''' it must be called only after they are set.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' The insurer code decides how many months stuki steps back and which rows the where clause
    ''' keeps.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' The fiscal year value is a full Date. Its yyyy text goes into the check key, and its
    ''' yyyyMMdd text picks the era row joined as gm1.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    ''' <summary>
    ''' A value of 0 selects just the given insurer; a value of 1 selects every insurer whose master
    ''' SEL is 1.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' This key is filled in Page_Load and is not read anywhere else in this class.
    ''' </summary>
    Private gchkkey As String
    ''' <summary>
    ''' A bound of 8 gives nine elements, indexed 0 to 8.
    ''' </summary>
    Private gupdchk(8) As String

    ''' <summary>
    ''' cm supplies GetWarekiR for the Wareki columns. The instance held in pm is replaced by the
    ''' session's Param_Struct in Page_Load.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct
    '*********************************************************************************
    '処理概要：ページロード処理
    '　　引数：
    '  戻り値：
    '*********************************************************************************
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim cReportPath As String

        ' Redirect without a second argument ends the response, so no code below runs without a
        ' session.
        If Session("Param") Is Nothing Then
            '引数設定なしの場合、ログインページにジャンプ
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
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
        ' Year, month, prefecture, insurer and division are concatenated. For example, 2020,
        ' 2020-06, 1, 5 and 3 give "20202020060100503". Values wider than the pad width lengthen
        ' the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The rdlc file is looked up in the physical root of the application.
        cReportPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim cDbIf As New OdbcDbIf
        Dim cDstbl As DataSet = New DataSet("DataSet1")
        Dim rDs As New ReportDataSource()
        Dim sSql1 As String

        ' The SQL is built before connecting and after every field above is set, because the query
        ' text depends on all of them.
        sSql1 = Sql_Select_Set()

        Try
            cDbIf.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only the first table of the returned DataSet feeds the report. If no table comes
            ' back, Tables(0) throws, and the general Catch reports it.
            cDstbl = cDbIf.ExecuteSql3(sSql1, -1)
            ' Reset clears the report path and data sources left from an earlier render.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = cReportPath & "J090121印.rdlc"

            ' This name must match the dataset name defined in the rdlc.
            rDs.Name = "DataSet1"
            rDs.Value = cDstbl.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rDs)

            ' PDFのバイナリを作成
            Dim cBinary As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' レスポンスにバイナリを設定
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(cBinary)
            ' End aborts the thread, so the Dispose and the Nothing assignment below are skipped
            ' on a successful render. Control goes straight to the ThreadAbortException catch and
            ' then to Finally.
            Response.End()

            cDstbl.Dispose()
            rDs = Nothing
        Catch threadExc As System.Threading.ThreadAbortException
            ' Response.End()で発生する
        Catch exc As Exception
            ' The error text is written into the page as a script alert instead of a PDF.
            JMsgBox("Page_Load", exc.Message)
        Finally
            ' Disconnect runs whether rendering succeeded, Response.End aborted or an error was
            ' reported.
            cDbIf.Disconnect()
        End Try

    End Sub

    '*********************************************************************************
    '処理概要：テーブル読込み用SQL文生成
    '　　引数：なし
    '  戻り値：SQL文
    '*********************************************************************************
    Private Function Sql_Select_Set() As String
        Dim strsql As String = ""

        ' Every parameter is embedded as literal text, so the whole query is fixed before it
        ' reaches ExecuteSql3.
        strsql = "select "
        ' Base-table columns carry a tb1_ prefix, which keeps them apart from the hm1_, tm1_, jm1_
        ' and gm*_ columns of the joined tables.
        strsql &= " tb1.NENDO as tb1_NENDO" '年度
        strsql &= ",tb1.TCD as tb1_TCD" '都道府県コード
        strsql &= ",tb1.HCD as tb1_HCD" '保険者コード
        strsql &= ",tb1.J0211 as tb1_J0211"
        strsql &= ",tb1.J0212 as tb1_J0212"
        strsql &= ",tb1.J0221 as tb1_J0221"
        strsql &= ",tb1.J0222 as tb1_J0222"
        strsql &= ",tb1.J0231 as tb1_J0231"
        strsql &= ",tb1.J0232 as tb1_J0232"
        strsql &= ",tb1.J0241 as tb1_J0241"
        strsql &= ",tb1.J0242 as tb1_J0242"
        strsql &= ",tb1.J0251 as tb1_J0251"
        strsql &= ",tb1.J0252 as tb1_J0252"
        strsql &= ",tb1.J0311 as tb1_J0311"
        strsql &= ",tb1.J0312 as tb1_J0312"
        strsql &= ",tb1.J0321 as tb1_J0321"
        strsql &= ",tb1.J0322 as tb1_J0322"
        strsql &= ",tb1.J0331 as tb1_J0331"
        strsql &= ",tb1.J0332 as tb1_J0332"
        strsql &= ",tb1.J0341 as tb1_J0341"
        strsql &= ",tb1.J0342 as tb1_J0342"
        strsql &= ",tb1.J0351 as tb1_J0351"
        strsql &= ",tb1.J0352 as tb1_J0352"
        strsql &= ",tb1.J0511 as tb1_J0511"
        strsql &= ",tb1.J0512 as tb1_J0512"
        strsql &= ",tb1.J0531 as tb1_J0531"
        strsql &= ",tb1.J0532 as tb1_J0532"
        strsql &= ",tb1.J0541 as tb1_J0541"
        strsql &= ",tb1.J0542 as tb1_J0542"
        strsql &= ",tb1.J0551 as tb1_J0551"
        strsql &= ",tb1.J0552 as tb1_J0552"
        strsql &= ",tb1.J0521 as tb1_J0521"
        strsql &= ",tb1.J0522 as tb1_J0522"
        strsql &= ",tb1.J0213 as tb1_J0213"
        strsql &= ",tb1.J0223 as tb1_J0223"
        strsql &= ",tb1.J0233 as tb1_J0233"
        strsql &= ",tb1.J0243 as tb1_J0243"
        strsql &= ",tb1.J0253 as tb1_J0253"
        strsql &= ",tb1.J0313 as tb1_J0313"
        strsql &= ",tb1.J0323 as tb1_J0323"
        strsql &= ",tb1.J0333 as tb1_J0333"
        strsql &= ",tb1.J0343 as tb1_J0343"
        strsql &= ",tb1.J0353 as tb1_J0353"
        strsql &= ",tb1.J0513 as tb1_J0513"
        strsql &= ",tb1.J0523 as tb1_J0523"
        strsql &= ",tb1.J0533 as tb1_J0533"
        strsql &= ",tb1.J0543 as tb1_J0543"
        strsql &= ",tb1.J0553 as tb1_J0553"
        strsql &= ",tb1.J0214 as tb1_J0214"
        strsql &= ",tb1.J0224 as tb1_J0224"
        strsql &= ",tb1.J0234 as tb1_J0234"
        strsql &= ",tb1.J0244 as tb1_J0244"
        strsql &= ",tb1.J0254 as tb1_J0254"
        strsql &= ",tb1.J0314 as tb1_J0314"
        strsql &= ",tb1.J0324 as tb1_J0324"
        strsql &= ",tb1.J0334 as tb1_J0334"
        strsql &= ",tb1.J0344 as tb1_J0344"
        strsql &= ",tb1.J0354 as tb1_J0354"
        strsql &= ",tb1.J0514 as tb1_J0514"
        strsql &= ",tb1.J0524 as tb1_J0524"
        strsql &= ",tb1.J0534 as tb1_J0534"
        strsql &= ",tb1.J0544 as tb1_J0544"
        strsql &= ",tb1.J0554 as tb1_J0554"
        strsql &= ",tb1.J0215 as tb1_J0215"
        strsql &= ",tb1.J0225 as tb1_J0225"
        strsql &= ",tb1.J0235 as tb1_J0235"
        strsql &= ",tb1.J0245 as tb1_J0245"
        strsql &= ",tb1.J0255 as tb1_J0255"
        strsql &= ",tb1.J0315 as tb1_J0315"
        strsql &= ",tb1.J0325 as tb1_J0325"
        strsql &= ",tb1.J0335 as tb1_J0335"
        strsql &= ",tb1.J0345 as tb1_J0345"
        strsql &= ",tb1.J0355 as tb1_J0355"
        strsql &= ",tb1.J0515 as tb1_J0515"
        strsql &= ",tb1.J0525 as tb1_J0525"
        strsql &= ",tb1.J0535 as tb1_J0535"
        strsql &= ",tb1.J0545 as tb1_J0545"
        strsql &= ",tb1.J0555 as tb1_J0555"
        strsql &= ",tb1.J0216 as tb1_J0216"
        strsql &= ",tb1.J0226 as tb1_J0226"
        strsql &= ",tb1.J0236 as tb1_J0236"
        strsql &= ",tb1.J0246 as tb1_J0246"
        strsql &= ",tb1.J0256 as tb1_J0256"
        strsql &= ",tb1.J0316 as tb1_J0316"
        strsql &= ",tb1.J0326 as tb1_J0326"
        strsql &= ",tb1.J0336 as tb1_J0336"
        strsql &= ",tb1.J0346 as tb1_J0346"
        strsql &= ",tb1.J0356 as tb1_J0356"
        strsql &= ",tb1.J0516 as tb1_J0516"
        strsql &= ",tb1.J0526 as tb1_J0526"
        strsql &= ",tb1.J0536 as tb1_J0536"
        strsql &= ",tb1.J0546 as tb1_J0546"
        strsql &= ",tb1.J0556 as tb1_J0556"

        ' This scalar subquery fails if the master holds more than one row for a TCD/HCD pair.
        strsql &= ",(select HNM from 保険者マスタ where " _
            & " TCD=tb1.TCD " _
            & " and " _
            & " HCD=tb1.HCD) as HNAME" '保険者名 

        Dim ii As Integer

        strsql &= ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki" '西暦を和暦に変換

        For ii = 1 To 5
            ' Wareki1 to Wareki5 are the years after the fiscal year and Wareki01 to Wareki05 the
            ' years before. For example, 2020 gives Wareki3 = 2023 and Wareki02 = 2018.
            strsql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", ii, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki" & ii.ToString '西暦を和暦に変換
        Next
        ' The extra 0 in the alias gives Wareki01 to Wareki05, so these names never clash with
        ' Wareki1 to Wareki5 from the loop above.
        For ii = 1 To 5
            strsql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -ii, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki0" & ii.ToString '西暦を和暦に変換
        Next

#Region "JISY9000関連"
        ' hm1 is the same insurer master the HNAME subquery reads, so hm1_HNM and HNAME come from
        ' the same row.
        strsql &= ", hm1.TNM as hm1_TNM" '都道府県名 
        strsql &= ", hm1.HNM as hm1_HNM" '保険者名 
        strsql &= ", tm1.TNM as tm1_TNM" '都道府県名 
        ' A positive old code replaces the current one. FM drops the sign space, so 7 becomes
        ' "007".
        strsql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" '前期広域保険者コード 

        '状況F　2020/7/20追加
        strsql &= ", jm1.印刷F as jm1_印刷F"
        strsql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time-of-day part is formatted, as HH24:MI:SS text; the check date is passed
        ' through unformatted.
        strsql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        '****************************************
        '年月日を和暦でプリントするための対応
        '****************************************
        strsql &= ", gm1.GENGO as gm1_GENGO" '元号名1
        ' The three era joins cover three dates: gm1 covers the fiscal-year date, gm2 the month
        ' and gm3 stuki.
        strsql &= ", gm1.SDATE as gm1_SDATE" '元号開始日1
        strsql &= ", gm2.GENGO as gm2_GENGO" '元号名2
        strsql &= ", gm2.SDATE as gm2_SDATE" '元号開始日2
        strsql &= ", gm3.GENGO as gm3_GENGO" '元号名3
        strsql &= ", gm3.SDATE as gm3_SDATE" '元号開始日3

        Dim stuki As DateTime '作成分の末月
        ' And binds tighter than Or, so codes 1 to 299, 0 and 999 step back three months and every
        ' other code steps back two. For example, a month of 2020-06-01 gives 2020-03-01 for
        ' insurer 100 and 2020-04-01 for insurer 500. IIf evaluates both DateAdd calls before
        ' choosing one.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date text follows the server culture's format, unlike the yyyyMMdd strings used in
        ' the GENGO joins.
        strsql &= ",'" & stuki & "' as stuki" '作成分の末月

#End Region
        '***
        strsql &= " from JISY1011 as tb1"

#Region "JISY9000関連"
        ' More than one master row per TCD/HCD would repeat each report row.
        strsql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' Prefectures are matched on TCD alone, so each prefecture needs exactly one master row to
        ' avoid repeated report rows.
        strsql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        '状況F
        strsql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        '****************************************
        '年月日を和暦でプリントするための対応
        '****************************************
        strsql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" 'ここは年度はじめの日付
        strsql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" '作成分初月
        strsql &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'" '作成分末月
#End Region

        '抽出条件
        strsql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & "  and " _
            & "  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & "  and " _
            & "  (" _
            & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  " _
            & " and  " _
            & "  " & gikbn1.ToString & " = 0" _
            & ")" _
            & " or " _
            & "( " _
            & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  " _
            & " and  " _
            & " HCD = tb1.HCD) " _
            & " = 1  " _
            & " and  " _
            & "  " & gikbn1.ToString & "= 1" _
            & ")" _
            & ")  " _
            & " and  " _
            & " tb1.HCD between 300 and 887 " _
            & "  and  " _
            & " tb1.DIV = 01"

        'ソート順
        strsql &= " ORDER BY tb1.hcd "

        strsql &= ";"

        Return strsql

    End Function

    ''' <summary>
    ''' JavaScriptStringEncode escapes quotes, backslashes and line breaks in each message, so
    ''' neither text can end the alert's string early. The literal \n between them becomes a line
    ''' break inside the alert. Response.Write adds the script to the response output.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String
        msg = "<script language=javascript>"
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "</script>"
        Response.Write(msg)
    End Sub

End Class
