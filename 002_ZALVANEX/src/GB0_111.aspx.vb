' Builds a single report as a PDF and returns it as the page response. Page_Load reads its filter
' values from the "Param" session structure, and Sql_Select_Set turns those values into one SELECT
' statement. The rows from that statement are bound to a local report definition, rendered to PDF
' bytes and written straight to the response. Errors are shown in the browser through JMsgBox, and
' the database connection is closed on every path through Page_Load.
Imports System
Imports System.Security
Imports Microsoft
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports System.Web.HttpContext
Imports System.Data

Public Class GB0印111
    Inherits System.Web.UI.Page

    ''# 変数クラス
    Dim guserid As String
    ''' <summary>
    ''' The prefecture and insurer numbers, the fiscal-year date, the year-month date and gikbn1 are
    ''' copied from the session in Page_Load and read only by Sql_Select_Set, so Page_Load must fill
    ''' them before it builds the SQL.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As DateTime
    Dim gﾈﾝﾄﾞ As DateTime
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon()

    ''#' Paramパラメータ読み込み用
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct()

    ''' <summary>
    ''' Runs on every request, so each load of the page queries the database again and streams a new
    ''' PDF instead of showing page markup.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ''# セッションチェック
        If Session("Param") Is Nothing Then
            'Session("Param") が存在しない場合、ログインページに遷移
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Copies the session structure once, so the assignments below read from pm rather than
            ' from the session.
            Me.pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ''# ブラウザバック処理回避
        Response.Cache.SetCacheability(HttpCacheability.NoCache)

        ''# セッションから値を取得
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
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' Gets the physical folder of the application root, where the report definition file is
        ' read from.
        Dim mPath As String = Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim db_handler As New OdbcDbIf
        Dim dsP As New System.Data.DataSet("DataSet1")
        Dim rd As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim sqlstr As String

        ' The SQL is built before connecting because it depends only on the fields filled just
        ' above.
        sqlstr = Sql_Select_Set()

        Try
            'Connect
            db_handler.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

            ' The statement is expected to return its rows in the first table of the DataSet, and
            ' that table is what the report is bound to.
            dsP = db_handler.ExecuteSql3(sqlstr, -1)

            ' Reset clears any report definition and data sources left on the viewer, so the data
            ' source below is the only one attached.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = mPath + "GB0印111.rdlc"
            ' This name has to match the dataset name declared inside the report definition, or
            ' the report cannot find its data.
            rd.Name = "DataSet1"
            rd.Value = dsP.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)
            Dim bytes As Byte()
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by throwing ThreadAbortException, and the empty Catch
            ' below swallows it so a finished download is not reported as an error.
            Response.End()

            dsP.Dispose()
            rd = Nothing
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure is sent to the browser as an alert that shows this method name and
            ' the exception text.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs after both a successful render and a caught exception.
            db_handler.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns one query whose rows combine the two monthly tables, joined on prefecture, insurer,
    ''' fiscal year and month. Master tables are left-joined, so a row with no matching master data
    ''' still appears, with nulls in those columns.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        ''# SELECT文設定
        strSQL = "select "
        strSQL += " tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.G0B023 as tb1_G0B023"
        strSQL += ",tb1.G0B033 as tb1_G0B033"
        strSQL += ",tb1.GYB4_2 as tb1_GYB4_2"
        strSQL += ",tb1.GYB5_2 as tb1_GYB5_2"
        strSQL += ",tb1.GYB6_2 as tb1_GYB6_2"
        strSQL += ",tb1.G0B035 as tb1_G0B035"
        strSQL += ",tb1.G0B036 as tb1_G0B036"
        strSQL += ",tb1.G0B037 as tb1_G0B037"
        strSQL += ",tb1.G0B038 as tb1_G0B038"
        strSQL += ",tb1.G0B039 as tb1_G0B039"
        strSQL += ",tb1.G0B040 as tb1_G0B040"
        strSQL += ",tb1.G0B041 as tb1_G0B041"
        strSQL += ",tb1.G0B042 as tb1_G0B042"
        strSQL += ",tb1.G0B043 as tb1_G0B043"
        strSQL += ",tb1.G0B044 as tb1_G0B044"
        strSQL += ",tb1.G0B071 as tb1_G0B071"
        strSQL += ",tb1.G0B072 as tb1_G0B072"
        strSQL += ",tb1.G0B073 as tb1_G0B073"
        strSQL += ",tb1.G0B074 as tb1_G0B074"
        strSQL += ",tb1.G0B075 as tb1_G0B075"
        strSQL += ",tb1.G0B152 as tb1_G0B152"
        strSQL += ",tb1.G0B154 as tb1_G0B154"
        strSQL += ",tb1.G0B077 as tb1_G0B077"
        strSQL += ",tb1.G0B078 as tb1_G0B078"
        strSQL += ",tb1.G0B079 as tb1_G0B079"
        strSQL += ",tb1.G0B080 as tb1_G0B080"
        strSQL += ",tb1.G0B084 as tb1_G0B084"
        strSQL += ",tb1.G0B085 as tb1_G0B085"
        strSQL += ",tb1.G0B091 as tb1_G0B091"
        strSQL += ",tb1.G0B092 as tb1_G0B092"
        strSQL += ",tb1.G0B093 as tb1_G0B093"
        strSQL += ",tb1.G0B094 as tb1_G0B094"
        strSQL += ",tb1.G0B095 as tb1_G0B095"
        strSQL += ",tb1.G0B174 as tb1_G0B174"
        strSQL += ",tb1.G0B175 as tb1_G0B175"
        strSQL += ",tb1.G0B186 as tb1_G0B186"
        strSQL += ",tb1.G0B190 as tb1_G0B190"
        strSQL += ",tb1.G0B210 as tb1_G0B210"
        strSQL += ",tb1.G0B211 as tb1_G0B211"
        strSQL += ",tb1.G0B201 as tb1_G0B201"
        strSQL += ",tb1.G0B185 as tb1_G0B185"
        strSQL += ",tb1.G0B208 as tb1_G0B208"
        strSQL += ",tb1.G0B209 as tb1_G0B209"
        strSQL += ",tb1.G0B030 as tb1_G0B030"
        strSQL += ",tb1.G0B207 as tb1_G0B207"
        strSQL += ",tb1.G0B090 as tb1_G0B090"
        strSQL += ",tb1.MSG101 as tb1_MSG101"
        strSQL += ",tb1.MSG102 as tb1_MSG102"
        strSQL += ",tb1.MSG103 as tb1_MSG103"

        strSQL += ",tb2.G0B300 as tb2_G0B300"
        strSQL += ",tb2.G0B231 as tb2_G0B231"
        strSQL += ",tb2.G0B260 as tb2_G0B260"
        strSQL += ",tb2.G0B220 as tb2_G0B220"
        strSQL += ",tb2.G0B226 as tb2_G0B226"
        strSQL += ",tb2.G0B229 as tb2_G0B229"
        strSQL += ",tb2.G0B235 as tb2_G0B235"
        strSQL += ",tb2.G0B244 as tb2_G0B244"
        strSQL += ",tb2.G0B246 as tb2_G0B246"
        strSQL += ",tb2.G0B256 as tb2_G0B256"
        strSQL += ",tb2.G0B257 as tb2_G0B257"
        strSQL += ",tb2.G0B259 as tb2_G0B259"
        strSQL += ",tb2.G0B325 as tb2_G0B325"
        strSQL += ",tb2.G0B296 as tb2_G0B296"
        strSQL += ",tb2.G0B299 as tb2_G0B299"
        strSQL += ",tb2.G0B293 as tb2_G0B293"
        strSQL += ",tb2.G0B295 as tb2_G0B295"
        strSQL += ",tb2.G0B473 as tb2_G0B473"
        strSQL += ",tb2.G0B298 as tb2_G0B298"
        strSQL += ",tb2.G0B294 as tb2_G0B294"
        strSQL += ",tb2.G0B297 as tb2_G0B297"
        strSQL += ",tb2.G0B301 as tb2_G0B301"
        strSQL += ",tb2.G0B302 as tb2_G0B302"
        strSQL += ",tb2.G0B304 as tb2_G0B304"
        strSQL += ",tb2.G0B303 as tb2_G0B303"
        strSQL += ",tb2.G0B309 as tb2_G0B309"
        strSQL += ",tb2.G0B312 as tb2_G0B312"
        strSQL += ",tb2.G0B313 as tb2_G0B313"
        strSQL += ",tb2.G0B314 as tb2_G0B314"
        strSQL += ",tb2.G0B323 as tb2_G0B323"
        strSQL += ",tb2.G0B321 as tb2_G0B321"
        strSQL += ",tb2.G0B320 as tb2_G0B320"
        strSQL += ",tb2.G0B315 as tb2_G0B315"
        strSQL += ",tb2.G0B255 as tb2_G0B255"
        strSQL += ",tb2.G0B316 as tb2_G0B316"
        strSQL += ",tb2.G0B254 as tb2_G0B254"
        strSQL += ",tb2.G0B317 as tb2_G0B317"
        strSQL += ",tb2.G0B474 as tb2_G0B474"
        strSQL += ",tb2.G0B475 as tb2_G0B475"
        strSQL += ",tb2.G0B476 as tb2_G0B476"
        strSQL += ",tb2.G0B477 as tb2_G0B477"
        strSQL += ",tb2.G0B479 as tb2_G0B479"
        strSQL += ",tb2.G0B480 as tb2_G0B480"
        strSQL += ",tb2.G0B481 as tb2_G0B481"
        strSQL += ",tb2.G0B483 as tb2_G0B483"
        strSQL += ",tb2.G0B484 as tb2_G0B484"
        strSQL += ",tb2.G0B485 as tb2_G0B485"
        strSQL += ",tb2.G0B482 as tb2_G0B482"
        strSQL += ",tb2.G0B478 as tb2_G0B478"
        strSQL += ",tb2.G0B486 as tb2_G0B486"
        strSQL += ",tb2.G0B487 as tb2_G0B487"
        strSQL += ",tb2.G0B322 as tb2_G0B322"
        strSQL += ",tb2.G0B488 as tb2_G0B488"
        strSQL += ",tb2.G0B489 as tb2_G0B489"
        strSQL += ",tb2.G0B490 as tb2_G0B490"
        strSQL += ",tb2.G0B491 as tb2_G0B491"
        strSQL += ",tb2.G0B492 as tb2_G0B492"

        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when one is set, padded to three digits (an old code of 12
        ' prints as "012"), and otherwise shows the current code.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL += ", sm1.NAME as sm1_NAME"
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"
        Dim sTUKI As DateTime
        ' VB's And binds tighter than Or, so insurer numbers 1 to 299, 0 and 999 use the month
        ' three months before the year-month. Every other number uses two months before. For
        ' example, insurer 150 goes back three months and insurer 300 goes back two.
        sTUKI = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' sTUKI is returned as a literal text column so the report can print it next to the table
        ' data.
        strSQL += ",'" & sTUKI & "' as stuki"

        strSQL += " from GETUB0 as tb1"
        strSQL += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery reduces the status table to distinct rows first. Only status rows
        ' with DIV 'G' are joined.
        strSQL += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        strSQL += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        ' Each GENGO join picks the row whose SDATE to EDATE range contains the given date. The
        ' dates are compared as eight-digit yyyyMMdd strings, whose text order matches date order.
        ' gm1 uses the fiscal year, gm2 the year-month and gm3 the shifted month.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & sTUKI.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sTUKI.ToString("yyyyMMdd") & "'"

        ' When gikbn1 is 0, only the session's insurer is selected. When it is 1, every insurer
        ' from 1 to 299 whose master SEL flag is 1 is selected. Any other gikbn1 value matches no
        ' rows, and the report is then rendered empty.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   tb1.HCD between 001 and 299   and   (( " & gikbn1.ToString & " = 0   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")  or  ( " & gikbn1.ToString & "= 1   and    (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1))"
        ' Sorting by insurer code keeps the report's rows in insurer order.
        strSQL += " ORDER BY tb1.hcd "
        strSQL += ";"

        Return strSQL
    End Function
    ''# JavaScript用メッセージ出力
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        Dim msg As String
        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters, so the message text stays
        ' inside the single-quoted alert string. The "\n" inside that string puts the method name
        ' and the message on separate lines.
        msg += "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"
        ' The script is written into the response as it stands, and it runs only if the response
        ' is delivered as HTML.
        Response.Write(msg)
    End Sub

End Class
