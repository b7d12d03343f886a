' Builds a PDF report from the parameters saved in the session and streams it back as the whole
' response. Page_Load copies the session's Param_Struct into the page fields. It then calls
' Sql_Select_Set, which reads those fields, so they must be assigned first. The resulting SQL runs
' over an OdbcDbIf connection, and the first returned table is bound as "DataSet1" to
' ReportViewer1's local report J090112印.rdlc. The report is rendered to PDF and written to the
' response. Any other failure shows up in the browser as a JavaScript alert through JMsgBox.
Imports Microsoft.Reporting.WebForms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class J090112印
    Inherits System.Web.UI.Page

    Private guserid As String           'ユーザＩＤ
    ''' <summary>
    ''' Written as two digits into gchkkey and compared with tb1.TCD in the WHERE clause.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Written as three digits into gchkkey. It matches tb1.HCD when gikbn1 is 0, and it decides
    ''' how many months kijun steps back in Sql_Select_Set.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Shifts back to give kijun, and picks the gm2 GENGO row by its yyyyMMdd form.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date           '年月
    ''' <summary>
    ''' Gives the year part of gchkkey, every Wareki column, the gm1 GENGO row and the tb1.NENDO
    ''' filter.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date           '年度
    Private gdiv As Integer         '事業
    Private gmenu As String
    ''' <summary>
    ''' Inlined into the WHERE clause. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
    ''' selected; with 1, every row whose 保険者マスタ.SEL is 1 is selected.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    ''' <summary>
    ''' Joins five parts in order: year, year+month, TCD, HCD, div. For example, 2016, 2017-02, 13,
    ''' 5 and 2 give "2016" "201702" "13" "005" "02".
    ''' </summary>
    Dim gchkkey As String                '進捗チェック用キー
    Dim gupdchk(8) As String                   '更新日時チェック用（更新前）

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as a default value and is replaced in Page_Load by the structure held in the session.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'パラメータ設定
        If Session.Item("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response by raising ThreadAbortException,
            ' so the lines after it do not run when the session has expired.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            ' DirectCast throws InvalidCastException if the session item holds some other type.
            pm = DirectCast(Session.Item("Param"), ClsCommon.Param_Struct)
        End If

        ' Every field is refreshed on each request, because page instances do not persist between
        ' requests.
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

        'チェックキー
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + _
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        'レポートのパスを設定
        Dim reportPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        ' The SQL is built before the Try block, so an exception thrown inside Sql_Select_Set is
        ' not caught by the handlers below.
        Dim odb As New OdbcDbIf
        Dim ds2 As New DataSet("DataSet1")
        Dim rds1 As New ReportDataSource
        Dim sql As String = Sql_Select_Set()

        Try
            'DB接続
            odb.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The whole result comes back as a DataSet, and only its first table is used below.
            ds2 = odb.ExecuteSql3(sql, -1)

            'レポート関連クラス初期化
            Me.ReportViewer1.Reset()
            '出力帳票設定
            Me.ReportViewer1.LocalReport.ReportPath = reportPath + "J090112印.rdlc"

            '使用データを設定
            rds1.Name = "DataSet1"
            ' The data source name "DataSet1" must match the dataset name defined in the .rdlc
            ' file, or the report finds no data.
            rds1.Value = ds2.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(rds1)

            '帳票出力
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The PDF bytes replace the page's normal HTML output.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException, which the first Catch swallows. The
            ' Finally block still runs, so the connection is closed.
            Response.End()

            '単票開放
            ds2.Dispose()
            rds1 = Nothing

        Catch ex As Threading.ThreadAbortException
            ''正常動作です
        Catch oExcept As Exception
            ' The failing method's name and the exception text are shown to the user as a browser
            ' alert rather than an error page.
            JMsgBox("Page_Load", oExcept.Message)
        Finally
            ' Runs on success, on Response.End and on errors alike, so Disconnect is always
            ' attempted.
            odb.Disconnect()
        End Try
    End Sub

    '********************************************************************
    '　機能：SQL発行

    '********************************************************************

    Private Function Sql_Select_Set() As String
        ' Builds one SELECT as text, with every parameter inlined as a literal. The tb1_ and other
        ' aliases must match the field names the report expects.
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL += " tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += ",tb1.J0211 as tb1_J0211"
        strSQL += ",tb1.J0212 as tb1_J0212"
        strSQL += ",tb1.J0221 as tb1_J0221"
        strSQL += ",tb1.J0222 as tb1_J0222"
        strSQL += ",tb1.J0231 as tb1_J0231"
        strSQL += ",tb1.J0232 as tb1_J0232"
        strSQL += ",tb1.J0241 as tb1_J0241"
        strSQL += ",tb1.J0242 as tb1_J0242"
        strSQL += ",tb1.J0251 as tb1_J0251"
        strSQL += ",tb1.J0252 as tb1_J0252"
        strSQL += ",tb1.J0311 as tb1_J0311"
        strSQL += ",tb1.J0312 as tb1_J0312"
        strSQL += ",tb1.J0321 as tb1_J0321"
        strSQL += ",tb1.J0322 as tb1_J0322"
        strSQL += ",tb1.J0331 as tb1_J0331"
        strSQL += ",tb1.J0332 as tb1_J0332"
        strSQL += ",tb1.J0341 as tb1_J0341"
        strSQL += ",tb1.J0342 as tb1_J0342"
        strSQL += ",tb1.J0351 as tb1_J0351"
        strSQL += ",tb1.J0352 as tb1_J0352"
        strSQL += ",tb1.J0411 as tb1_J0411"
        strSQL += ",tb1.J0412 as tb1_J0412"
        strSQL += ",tb1.J0421 as tb1_J0421"
        strSQL += ",tb1.J0422 as tb1_J0422"
        strSQL += ",tb1.J0431 as tb1_J0431"
        strSQL += ",tb1.J0432 as tb1_J0432"
        strSQL += ",tb1.J0441 as tb1_J0441"
        strSQL += ",tb1.J0442 as tb1_J0442"
        strSQL += ",tb1.J0451 as tb1_J0451"
        strSQL += ",tb1.J0452 as tb1_J0452"
        strSQL += ",tb1.J0511 as tb1_J0511"
        strSQL += ",tb1.J0512 as tb1_J0512"
        strSQL += ",tb1.J0531 as tb1_J0531"
        strSQL += ",tb1.J0532 as tb1_J0532"
        strSQL += ",tb1.J0541 as tb1_J0541"
        strSQL += ",tb1.J0542 as tb1_J0542"
        strSQL += ",tb1.J0551 as tb1_J0551"
        strSQL += ",tb1.J0552 as tb1_J0552"
        strSQL += ",tb1.J0521 as tb1_J0521"
        strSQL += ",tb1.J0522 as tb1_J0522"
        strSQL += ",tb1.J0113 as tb1_J0113"
        strSQL += ",tb1.J0123 as tb1_J0123"
        strSQL += ",tb1.J0133 as tb1_J0133"
        strSQL += ",tb1.J0143 as tb1_J0143"
        strSQL += ",tb1.J0153 as tb1_J0153"
        strSQL += ",tb1.J0213 as tb1_J0213"
        strSQL += ",tb1.J0223 as tb1_J0223"
        strSQL += ",tb1.J0233 as tb1_J0233"
        strSQL += ",tb1.J0243 as tb1_J0243"
        strSQL += ",tb1.J0253 as tb1_J0253"
        strSQL += ",tb1.J0313 as tb1_J0313"
        strSQL += ",tb1.J0323 as tb1_J0323"
        strSQL += ",tb1.J0333 as tb1_J0333"
        strSQL += ",tb1.J0343 as tb1_J0343"
        strSQL += ",tb1.J0353 as tb1_J0353"
        strSQL += ",tb1.J0413 as tb1_J0413"
        strSQL += ",tb1.J0423 as tb1_J0423"
        strSQL += ",tb1.J0433 as tb1_J0433"
        strSQL += ",tb1.J0443 as tb1_J0443"
        strSQL += ",tb1.J0453 as tb1_J0453"
        strSQL += ",tb1.J0523 as tb1_J0523"
        strSQL += ",tb1.J0533 as tb1_J0533"
        strSQL += ",tb1.J0543 as tb1_J0543"
        strSQL += ",tb1.J0553 as tb1_J0553"
        strSQL += ",tb1.J0513 as tb1_J0513"
        strSQL += ",tb1.J0114 as tb1_J0114"
        strSQL += ",tb1.J0124 as tb1_J0124"
        strSQL += ",tb1.J0134 as tb1_J0134"
        strSQL += ",tb1.J0144 as tb1_J0144"
        strSQL += ",tb1.J0154 as tb1_J0154"
        strSQL += ",tb1.J0214 as tb1_J0214"
        strSQL += ",tb1.J0224 as tb1_J0224"
        strSQL += ",tb1.J0234 as tb1_J0234"
        strSQL += ",tb1.J0244 as tb1_J0244"
        strSQL += ",tb1.J0254 as tb1_J0254"
        strSQL += ",tb1.J0314 as tb1_J0314"
        strSQL += ",tb1.J0324 as tb1_J0324"
        strSQL += ",tb1.J0344 as tb1_J0344"
        strSQL += ",tb1.J0354 as tb1_J0354"
        strSQL += ",tb1.J0414 as tb1_J0414"
        strSQL += ",tb1.J0424 as tb1_J0424"
        strSQL += ",tb1.J0434 as tb1_J0434"
        strSQL += ",tb1.J0444 as tb1_J0444"
        strSQL += ",tb1.J0454 as tb1_J0454"
        strSQL += ",tb1.J0524 as tb1_J0524"
        strSQL += ",tb1.J0534 as tb1_J0534"
        strSQL += ",tb1.J0544 as tb1_J0544"
        strSQL += ",tb1.J0554 as tb1_J0554"
        strSQL += ",tb1.J0514 as tb1_J0514"
        strSQL += ",tb1.J0334 as tb1_J0334"
        strSQL += ",tb1.J0115 as tb1_J0115"
        strSQL += ",tb1.J0125 as tb1_J0125"
        strSQL += ",tb1.J0135 as tb1_J0135"
        strSQL += ",tb1.J0145 as tb1_J0145"
        strSQL += ",tb1.J0155 as tb1_J0155"
        strSQL += ",tb1.J0215 as tb1_J0215"
        strSQL += ",tb1.J0225 as tb1_J0225"
        strSQL += ",tb1.J0235 as tb1_J0235"
        strSQL += ",tb1.J0245 as tb1_J0245"
        strSQL += ",tb1.J0255 as tb1_J0255"
        strSQL += ",tb1.J0315 as tb1_J0315"
        strSQL += ",tb1.J0325 as tb1_J0325"
        strSQL += ",tb1.J0345 as tb1_J0345"
        strSQL += ",tb1.J0355 as tb1_J0355"
        strSQL += ",tb1.J0415 as tb1_J0415"
        strSQL += ",tb1.J0425 as tb1_J0425"
        strSQL += ",tb1.J0435 as tb1_J0435"
        strSQL += ",tb1.J0445 as tb1_J0445"
        strSQL += ",tb1.J0455 as tb1_J0455"
        strSQL += ",tb1.J0525 as tb1_J0525"
        strSQL += ",tb1.J0535 as tb1_J0535"
        strSQL += ",tb1.J0545 as tb1_J0545"
        strSQL += ",tb1.J0555 as tb1_J0555"
        strSQL += ",tb1.J0515 as tb1_J0515"
        strSQL += ",tb1.J0335 as tb1_J0335"
        strSQL += ",tb1.J0116 as tb1_J0116"
        strSQL += ",tb1.J0126 as tb1_J0126"
        strSQL += ",tb1.J0136 as tb1_J0136"
        strSQL += ",tb1.J0146 as tb1_J0146"
        strSQL += ",tb1.J0156 as tb1_J0156"
        strSQL += ",tb1.J0216 as tb1_J0216"
        strSQL += ",tb1.J0226 as tb1_J0226"
        strSQL += ",tb1.J0236 as tb1_J0236"
        strSQL += ",tb1.J0246 as tb1_J0246"
        strSQL += ",tb1.J0256 as tb1_J0256"
        strSQL += ",tb1.J0316 as tb1_J0316"
        strSQL += ",tb1.J0326 as tb1_J0326"
        strSQL += ",tb1.J0346 as tb1_J0346"
        strSQL += ",tb1.J0356 as tb1_J0356"
        strSQL += ",tb1.J0416 as tb1_J0416"
        strSQL += ",tb1.J0426 as tb1_J0426"
        strSQL += ",tb1.J0436 as tb1_J0436"
        strSQL += ",tb1.J0446 as tb1_J0446"
        strSQL += ",tb1.J0456 as tb1_J0456"
        strSQL += ",tb1.J0526 as tb1_J0526"
        strSQL += ",tb1.J0536 as tb1_J0536"
        strSQL += ",tb1.J0546 as tb1_J0546"
        strSQL += ",tb1.J0556 as tb1_J0556"
        strSQL += ",tb1.J0516 as tb1_J0516"
        strSQL += ",tb1.J0336 as tb1_J0336"
        ' A correlated lookup that returns the same 保険者マスタ row as the hm1 join, exposed as HNAME.
        strSQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        '指定年度の元号を取得
        strSQL += ",'" + cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        ' Wareki1 to Wareki5 hold era strings for the one to five years after gﾈﾝﾄﾞ, and Wareki01
        ' to Wareki05 those for the years before it. Spaces are stripped from each string.
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"
        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive and hcd otherwise, zero-padded to three digits. For
        ' example, oldhcd 0 with hcd 7 gives "007", and oldhcd 12 gives "012".
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"
        'データ提供基準日２月10日
        Dim kijun As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))     'Mod 2017/02/15
        ' kijun is turned into text in the current culture's default date format, so the report
        ' receives stuki as a string.
        strSQL += ",'" & kijun & "' as stuki"
        strSQL += " from JISY1011 as tb1"
        ' Left joins keep each tb1 row even when it has no match in the master tables, leaving
        ' those columns null.
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        'Add 2017/02/15
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        '和暦
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        ' Each GENGO join picks the era whose SDATE–EDATE range covers the given date. Dates are
        ' compared as yyyyMMdd strings, which sort in the same order as the dates themselves.
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" + kijun.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + kijun.ToString("yyyyMMdd") + "'"
        ' gﾈﾝﾄﾞ is concatenated with its default culture string form, not a fixed format.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  "
        strSQL += " and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  "
        ' The parentheses group the two alternatives, each chosen by gikbn1, so only one of them
        ' can be true for a given request.
        strSQL += " and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  "
        strSQL += " and    " & gikbn1.ToString & " = 0) or"
        strSQL += " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  "
        strSQL += " and   HCD = tb1.HCD)  = 1  "
        strSQL += " and    " & gikbn1.ToString & "= 1))  "
        ' This range also applies when gikbn1 is 0. A gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ such as 5 therefore yields no
        ' rows.
        strSQL += " and   tb1.HCD between 300 and 887  "
        strSQL += " and   tb1.DIV = 02"
        ' Rows reach the report ordered by HCD.
        strSQL += " ORDER BY tb1.hcd "
        strSQL += ";"

        Return strSQL
    End Function

    '********************************************************************
    '機能：アラートメッセージを表示するメソッド
    '引数：pMsg1 メッセージ１
    '      pMsg2 メッセージ２
    '返値：なし
    '********************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' The script is written straight into the response, ahead of the page's rendered HTML, and
        ' runs when the browser parses it.
        Dim strScript As String = "<script language=javascript>"
        ' pMsg1 and pMsg2 go JavaScript-encoded into a single-quoted script string, so a quote or
        ' line break in them cannot end it.
        strScript += "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        strScript += "<" & "/script>"
        Response.Write(strScript)
    End Sub

End Class
