' Produces a PDF report for one year and prefecture and sends it as the whole response. Page_Load
' takes the parameter struct from session, builds the query through Sql_Select_Set, and binds the
' result table as "DataSet1" to JB57印.rdlc. It then renders the report as PDF and ends the
' response. Errors are written back as a script alert instead.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Microsoft.Reporting.WebForms
Imports System.Threading
Imports System.Data
Imports System.Data.Odbc
Imports System.Web.UI.Page
Imports System.Drawing.Color

Public Class JB57印
    Inherits System.Web.UI.Page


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

    '変数設定
    Private cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the struct stored in Session("Param"); the New value is used only
    ''' until then.
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッション情報の取得
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '変数設定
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

        Dim urlserverpath As String
        ' Physical folder of the application root; the .rdlc file is looked up directly inside it.
        urlserverpath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim con As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rptDS As New ReportDataSource
        Dim strSQL As String

        strSQL = Sql_Select_Set()

        Try
            con.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            ds = con.ExecuteSql3(strSQL, -1)
            ' Reset clears any report definition and data sources the viewer already holds, so
            ' only the source added below is bound.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = urlserverpath & "JB57印.rdlc"
            rptDS.Name = "DataSet1"
            rptDS.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rptDS)

            'ファイル出力ー＞ Response elで開く
            Dim b() As Byte = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(b)
            Response.End()


            ds.Dispose()
            rptDS = Nothing
        Catch exT As System.Threading.ThreadAbortException
            'Let (ThreadAbort) pass.
        Catch ex As Exception
            ' Failures in connecting, querying or rendering reach here and produce an alert
            ' instead of a PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            con.Disconnect()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the report query as text. It selects rows of JB05071 joined with JB05072 for the year
    ''' and prefecture held in the fields. It adds era labels, master names, status columns and era
    ''' start dates to every row, ordered by item number.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String
        strSQL = ""
        '--SQL文の作成
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"           '年度
        strSQL &= ",tb1.TCD as tb1_TCD"           '都道府県コード
        strSQL &= ",tb1.JB0002 as tb1_JB0002"           '項目番号
        strSQL &= ",tb1.JB0011 as tb1_JB0011"           '医療
        strSQL &= ",tb1.JB0012 as tb1_JB0012"           '人工透析
        strSQL &= ",tb1.JB0013 as tb1_JB0013"           '療外
        strSQL &= ",tb1.JB0010 as tb1_JB0010"           '計
        strSQL &= ",tb1.JB0014 as tb1_JB0014"           '再審査件数
        strSQL &= ",tb2.JB0911 as tb2_JB0911"           '診療報酬額
        strSQL &= ",tb2.JB0912 as tb2_JB0912"           '再審査等分
        strSQL &= ",tb2.JB0913 as tb2_JB0913"           '再審査等査定額
        strSQL &= ",tb2.JB0914 as tb2_JB0914"           '決定点数
        ' DateAdd with "yyyy" shifts gﾈﾝﾄﾞ by whole years, giving era text for the two years
        ' before, the year itself and the year after.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"    '和暦02
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"    '和暦01
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"    '和暦
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"    '和暦1
        '--共通項目--
        strSQL &= ", hm1.TNM as hm1_TNM"             '都道府県名（漢字）
        strSQL &= ", hm1.HNM as hm1_HNM"             '保険者名（漢字）
        strSQL &= ", tm1.TNM as tm1_TNM"             '都道府県名（漢字）
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"                             '保険者番号
        strSQL &= ", jm1.印刷F as jm1_印刷F"             '状況ファイル
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"             '状況ファイル
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"             '状況ファイル
        strSQL &= ", gm1.GENGO as gm1_GENGO"          '元号
        strSQL &= ", gm1.SDATE as gm1_SDATE"          '開始日付
        strSQL &= ", gm2.GENGO as gm2_GENGO"          '元号
        strSQL &= ", gm2.SDATE as gm2_SDATE"          '開始日付
        strSQL &= ", gm3.GENGO as gm3_GENGO"          '元号
        strSQL &= ", gm3.SDATE as gm3_SDATE"          '開始日付
        '**ヘッダー具体項目**
        Dim vstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date is concatenated in its default string form, which follows the server's current
        ' culture.
        strSQL &= ",'" & vstuki & "' as stuki"    '月

        strSQL &= " from JB05071 as tb1"

        ' Inner join, so a tb1 row with no tb2 row for the same NENDO and TCD does not appear in
        ' the report.
        strSQL &= " inner join JB05072 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"

        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Left join, so report rows remain even when no status row with HCD 000 and DIV 'J'
        ' exists; the jm1 columns are then null.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' A left join as well: when no era range holds vstuki, gm3_GENGO and gm3_SDATE come back
        ' null.
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & vstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & vstuki.ToString("yyyyMMdd") & "'"
        ' NENDO is compared with gﾈﾝﾄﾞ in its default string form, while TCD receives the
        ' prefecture number unquoted.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Sorting ends with JB0002, so rows appear in item-number order for the chosen year and
        ' prefecture.
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"
        strSQL &= ";"

        Return strSQL
    End Function
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim vMsg As String
        vMsg = "<script language=javascript>"
        ' Both messages are escaped for a JavaScript string, so quotes in an exception message
        ' cannot end the alert literal.
        vMsg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        vMsg += "</script>"
        Response.Write(vMsg)
    End Sub


End Class
