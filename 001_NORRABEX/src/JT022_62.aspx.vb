' Builds one PDF report per request from a single database query. Page_Load copies the selection
' values from the session structure into the page fields, then calls Sql_Select_Set, which reads
' those fields, so the copying must come first. The query joins five JISKT22x tables with master,
' status and era tables; its first result table is bound to a local RDLC report, rendered to PDF
' and written as the whole response. JMsgBox reports any failure as a browser alert.
Imports Microsoft.Reporting.WebForms
Imports System.IO

Public Class JT022印62
    Inherits System.Web.UI.Page

    Private guserid As String
    ''' <summary>
    ''' Used as the TCD filter in the query and formatted to two digits in gchkkey.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Used as the HCD to match when gikbn1 is 0, and it decides whether Ggouki is set three or two
    ''' months back.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Used to derive Ggouki and to find the gm2 era row.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As DateTime
    ''' <summary>
    ''' Its year is the NENDO filter value, and it is also used to find the gm1 era row.
    ''' </summary>
    Private gﾈﾝﾄﾞ As DateTime
    Private gdiv As Integer
    Private gmenu As String
    ''' <summary>
    ''' Chooses the insurer filter in the WHERE clause: 0 selects one HCD, and 1 selects every
    ''' insurer whose SEL is 1.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String

#Region "共通クラス"
    Private cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the structure stored in the session, so this initial value is not
    ''' read.
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct
#End Region

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'ｾｯｼｮﾝが無効の場合、loginへ遷移
        If Session("Param") Is Nothing Then
            ' Redirect ends the request by default, so the code below runs only when a session
            ' structure exists.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            'セッション情報を取得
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

        ' Concatenates fixed-width parts: the year of gﾈﾝﾄﾞ, the yyyyMM of gﾈﾝｹﾞﾂ, then prefecture
        ' 7 as "07", insurer 5 as "005" and div 3 as "03".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical path of the application root; the RDLC file is loaded from this folder.
        Dim Path As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        'ODBCの使用準備
        Dim DbIf As New OdbcDbIf
        Dim DsMain As New DataSet("DataSet1")

        'Microsoft.Reportingの準備
        Dim Rptdatasource As New ReportDataSource

        Dim Sql As String = ""
        Sql = Sql_Select_Set()
        Try
            'データベース接続
            DbIf.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' Only Tables(0) of the returned DataSet is used by the report below.
            DsMain = DbIf.ExecuteSql3(Sql, -1)

            'reportview1のクリア
            ReportViewer1.Reset()

            'RDLCファイルの読み込み
            ReportViewer1.LocalReport.ReportPath = Path + "JT022印62.rdlc"

            'DataSourceの指定
            Rptdatasource.Name = "DataSet1"
            ' The data source name must match the dataset name defined inside the RDLC file, or
            ' the report cannot find its rows.
            Rptdatasource.Value = DsMain.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(Rptdatasource)

            'レポートの表示
            Dim MyBytes As Byte() = ReportViewer1.LocalReport.Render("PDF")

            'pdfで開く
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(MyBytes)
            ' Response.End stops the page from appending its own markup to the PDF bytes, and it
            ' does this by raising ThreadAbortException, which the empty catch below swallows so
            ' it is not reported as an error.
            Response.End()


            DsMain.Dispose()
            Rptdatasource = Nothing

        Catch ex1 As System.Threading.ThreadAbortException

        Catch ex As Exception
            ' Any other failure, including SQL or report errors, is shown to the user through a
            ' script alert.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, on failure and after Response.End's abort, so the connection is
            ' always released.
            DbIf.Disconnect()
        End Try
    End Sub
    '------------------------------------------------------------------------------------
    ' SQL SELECT文を生成
    '------------------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String
        Dim SqlSt As String = ""

        ' Every column is aliased with its table prefix, such as tb2_J0694, so columns from
        ' different tables with the same name stay distinct for the report.
        SqlSt = "select "
        SqlSt = SqlSt & " tb1.TCD as tb1_TCD"
        SqlSt = SqlSt & ",tb1.HCD as tb1_HCD"
        SqlSt = SqlSt & ",tb1.J0111 as tb1_J0111"
        SqlSt = SqlSt & ",tb1.J0112 as tb1_J0112"
        SqlSt = SqlSt & ",tb1.J0114 as tb1_J0114"
        SqlSt = SqlSt & ",tb1.J0115 as tb1_J0115"
        SqlSt = SqlSt & ",tb1.J0116 as tb1_J0116"
        SqlSt = SqlSt & ",tb1.J0118 as tb1_J0118"
        SqlSt = SqlSt & ",tb1.J0091 as tb1_J0091"
        SqlSt = SqlSt & ",tb1.J0092 as tb1_J0092"
        SqlSt = SqlSt & ",tb1.J0094 as tb1_J0094"
        SqlSt = SqlSt & ",tb1.J0095 as tb1_J0095"
        SqlSt = SqlSt & ",tb1.J0096 as tb1_J0096"
        SqlSt = SqlSt & ",tb1.J0098 as tb1_J0098"
        SqlSt = SqlSt & ",tb1.STUKI as tb1_STUKI"
        SqlSt = SqlSt & ",tb1.ETUKI as tb1_ETUKI"
        SqlSt = SqlSt & ",tb1.J4061 as tb1_J4061"
        SqlSt = SqlSt & ",tb1.J4062 as tb1_J4062"
        SqlSt = SqlSt & ",tb1.J4063 as tb1_J4063"
        SqlSt = SqlSt & ",tb1.J4071 as tb1_J4071"
        SqlSt = SqlSt & ",tb1.J4072 as tb1_J4072"
        SqlSt = SqlSt & ",tb1.J4073 as tb1_J4073"
        SqlSt = SqlSt & ",tb1.J4161 as tb1_J4161"
        SqlSt = SqlSt & ",tb1.J4171 as tb1_J4171"
        SqlSt = SqlSt & ",tb1.NENDO as tb1_NENDO"
        SqlSt = SqlSt & ",tb2.J0694 as tb2_J0694"
        SqlSt = SqlSt & ",tb2.J0695 as tb2_J0695"
        SqlSt = SqlSt & ",tb2.J0697 as tb2_J0697"
        SqlSt = SqlSt & ",tb2.J0698 as tb2_J0698"
        SqlSt = SqlSt & ",tb2.J0699 as tb2_J0699"
        SqlSt = SqlSt & ",tb2.J0674 as tb2_J0674"
        SqlSt = SqlSt & ",tb2.J0675 as tb2_J0675"
        SqlSt = SqlSt & ",tb2.J0677 as tb2_J0677"
        SqlSt = SqlSt & ",tb2.J0678 as tb2_J0678"
        SqlSt = SqlSt & ",tb2.J0679 as tb2_J0679"
        SqlSt = SqlSt & ",tb2.J0676 as tb2_J0676"
        SqlSt = SqlSt & ",tb2.J4101 as tb2_J4101"
        SqlSt = SqlSt & ",tb2.J4102 as tb2_J4102"
        SqlSt = SqlSt & ",tb2.J0696 as tb2_J0696"
        SqlSt = SqlSt & ",tb2.J4111 as tb2_J4111"
        SqlSt = SqlSt & ",tb2.J4112 as tb2_J4112"
        SqlSt = SqlSt & ",tb3.J0724 as tb3_J0724"
        SqlSt = SqlSt & ",tb3.J0725 as tb3_J0725"
        SqlSt = SqlSt & ",tb3.J0727 as tb3_J0727"
        SqlSt = SqlSt & ",tb3.J0728 as tb3_J0728"
        SqlSt = SqlSt & ",tb3.J0729 as tb3_J0729"
        SqlSt = SqlSt & ",tb3.J0704 as tb3_J0704"
        SqlSt = SqlSt & ",tb3.J0705 as tb3_J0705"
        SqlSt = SqlSt & ",tb3.J0707 as tb3_J0707"
        SqlSt = SqlSt & ",tb3.J0708 as tb3_J0708"
        SqlSt = SqlSt & ",tb3.J0709 as tb3_J0709"
        SqlSt = SqlSt & ",tb3.J0706 as tb3_J0706"
        SqlSt = SqlSt & ",tb3.J4121 as tb3_J4121"
        SqlSt = SqlSt & ",tb3.J4122 as tb3_J4122"
        SqlSt = SqlSt & ",tb3.J0726 as tb3_J0726"
        SqlSt = SqlSt & ",tb3.J4131 as tb3_J4131"
        SqlSt = SqlSt & ",tb3.J4132 as tb3_J4132"
        SqlSt = SqlSt & ",tb4.J0754 as tb4_J0754"
        SqlSt = SqlSt & ",tb4.J0755 as tb4_J0755"
        SqlSt = SqlSt & ",tb4.J0756 as tb4_J0756"
        SqlSt = SqlSt & ",tb4.J0757 as tb4_J0757"
        SqlSt = SqlSt & ",tb4.J0758 as tb4_J0758"
        SqlSt = SqlSt & ",tb4.J0759 as tb4_J0759"
        SqlSt = SqlSt & ",tb4.J0734 as tb4_J0734"
        SqlSt = SqlSt & ",tb4.J0735 as tb4_J0735"
        SqlSt = SqlSt & ",tb4.J0736 as tb4_J0736"
        SqlSt = SqlSt & ",tb4.J0737 as tb4_J0737"
        SqlSt = SqlSt & ",tb4.J0738 as tb4_J0738"
        SqlSt = SqlSt & ",tb4.J0739 as tb4_J0739"
        SqlSt = SqlSt & ",tb4.J4141 as tb4_J4141"
        SqlSt = SqlSt & ",tb4.J4142 as tb4_J4142"
        SqlSt = SqlSt & ",tb4.J4151 as tb4_J4151"
        SqlSt = SqlSt & ",tb4.J4152 as tb4_J4152"
        SqlSt = SqlSt & ",tb5.J4081 as tb5_J4081"
        SqlSt = SqlSt & ",tb5.J4082 as tb5_J4082"
        SqlSt = SqlSt & ",tb5.J4083 as tb5_J4083"
        SqlSt = SqlSt & ",tb5.J4084 as tb5_J4084"
        SqlSt = SqlSt & ",tb5.J4085 as tb5_J4085"
        SqlSt = SqlSt & ",tb5.J4086 as tb5_J4086"
        SqlSt = SqlSt & ",tb5.J4087 as tb5_J4087"
        SqlSt = SqlSt & ",tb5.J4088 as tb5_J4088"
        SqlSt = SqlSt & ",tb5.J4091 as tb5_J4091"
        SqlSt = SqlSt & ",tb5.J4092 as tb5_J4092"
        SqlSt = SqlSt & ",tb5.J4093 as tb5_J4093"
        SqlSt = SqlSt & ",tb5.J4094 as tb5_J4094"
        SqlSt = SqlSt & ",tb5.J4095 as tb5_J4095"
        SqlSt = SqlSt & ",tb5.J4096 as tb5_J4096"
        SqlSt = SqlSt & ",tb5.J4097 as tb5_J4097"
        SqlSt = SqlSt & ",tb5.J4098 as tb5_J4098"
        SqlSt = SqlSt & ", hm1.TNM as hm1_TNM"
        SqlSt = SqlSt & ", hm1.HNM as hm1_HNM"
        SqlSt = SqlSt & ", tm1.TNM as tm1_TNM"
        ' Shows the old code when one exists: oldhcd 12 gives "012", and oldhcd 0 or lower falls
        ' back to hcd, formatted the same way.
        SqlSt = SqlSt & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SqlSt = SqlSt & ", jm1.印刷F as jm1_印刷F"
        SqlSt = SqlSt & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SqlSt = SqlSt & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' Era year is the STUKI year minus the start year of the GENGO row covering STUKI, plus
        ' one; a STUKI four years after the era start gives GENGO followed by 5.
        SqlSt = SqlSt & ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        SqlSt = SqlSt & ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"
        SqlSt = SqlSt & ", gm1.GENGO as gm1_GENGO"
        SqlSt = SqlSt & ", gm1.SDATE as gm1_SDATE"
        SqlSt = SqlSt & ", gm2.GENGO as gm2_GENGO"
        SqlSt = SqlSt & ", gm2.SDATE as gm2_SDATE"
        SqlSt = SqlSt & ", gm3.GENGO as gm3_GENGO"
        SqlSt = SqlSt & ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so insurers 1 to 299, 0 or 999 get gﾈﾝｹﾞﾂ minus three months;
        ' any other number, such as 350, gets minus two months.
        Dim Ggouki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is inserted as a literal using its default string conversion, not the yyyyMMdd
        ' form used in the era joins.
        SqlSt = SqlSt & ",'" & Ggouki & "' as stuki"
        SqlSt = SqlSt & " from JISKT22 as tb1"
        ' Inner joins keep only key combinations of NENDO, TCD and HCD that exist in all five
        ' tables.
        SqlSt = SqlSt & " inner join JISKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        SqlSt = SqlSt & " inner join JISKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        SqlSt = SqlSt & " inner join JISKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        SqlSt = SqlSt & " inner join JISKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        ' Left joins keep report rows even when the master or status data is absent, leaving those
        ' columns null.
        SqlSt = SqlSt & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SqlSt = SqlSt & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column removes exact duplicate status rows, and only DIV 'S'
        ' rows are matched.
        SqlSt = SqlSt & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='S'"
        ' Era rows are found by comparing yyyyMMdd strings, which sort in the same order as the
        ' dates they hold.
        SqlSt = SqlSt & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SqlSt = SqlSt & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SqlSt = SqlSt & " left join GENGO as gm3 on gm3.SDATE <= '" & Ggouki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & Ggouki.ToString("yyyyMMdd") & "'"
        SqlSt = SqlSt & " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        SqlSt = SqlSt & " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"
        ' HCD is limited to 300 to 887. When gikbn1 is 0, only the one insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
        ' kept; when it is 1, every insurer whose master SEL is 1 is kept; any other value matches
        ' no rows. The SEL subquery must return at most one row per TCD and HCD.
        SqlSt = SqlSt & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD between 300 and 887  and  (( " & gikbn1.ToString() & " = 0  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") or ( " & gikbn1.ToString() & "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"
        ' Sorting by hcd sets the page order of insurers in the report.
        SqlSt = SqlSt & " ORDER BY tb1.hcd "
        SqlSt = SqlSt & ";"

        Return SqlSt
    End Function


    '------------------------------------------------------------------------------------
    '   MsgBoxと同じメッセージ出力
    '------------------------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String
        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks so the messages stay inside the
        ' alert string; the literal \n becomes a line break only in JavaScript.
        msg += "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"
        ' Written straight into the response stream, ahead of the rendered page markup.
        Response.Write(msg)
        Exit Sub
    End Sub
End Class
