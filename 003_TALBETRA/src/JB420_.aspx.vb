' Produces a PDF report: on load it copies the session parameters into page fields, builds a SQL
' statement from them, runs it over ODBC and binds the first result table to the local report
' JB420印.rdlc. The report is rendered as PDF and the bytes go directly into the response.
' Sql_Select_Set depends on the fields Page_Load sets, so it is called only after they are copied.
' Errors other than the Response.End thread abort appear as a browser alert through JMsgBox, and
' the Finally block disconnects the ODBC connection.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc
Imports System.io
Imports System.IO.Path
Imports System.Web
Imports System.Web.UI.WebControls
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Public Class JB420印
    Inherits System.Web.UI.Page
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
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
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '------------------------------------------------------------------------------------------
        'プレビューチェック
        '------------------------------------------------------------------------------------------
        If Session("Param") Is Nothing Then
            ' A one-argument Response.Redirect aborts the thread, so an expired session never
            ' reaches the query.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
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
        ' Fixed-width parts: four-digit year, year and month, prefecture as two digits, insurer as
        ' three and gdiv as two, so prefecture 13, insurer 5 and gdiv 20 end the key with 1300520.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '------------------------------------------------------------------------------------------
        'レポート出力
        '------------------------------------------------------------------------------------------
        Dim strReportPath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim cn As New OdbcDbIf
        Dim DsData As New DataSet("DataSet1")
        Dim ReportDataSource1 As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim strSql As String
        strSql = Sql_Select_Set()
        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            DsData = cn.ExecuteSql3(strSql, -1)

            ' Reset drops the previous definition and data sources so the source added below is
            ' the only one attached.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = strReportPath & "JB420印.rdlc"
            ' This name has to equal the dataset name defined in the RDLC file for the report to
            ' receive the rows.
            ReportDataSource1.Name = "DataSet1"
            ReportDataSource1.Value = DsData.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
            Dim bs As Byte()
            bs = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bs)
            ' Response.End throws ThreadAbortException, which the empty handler below absorbs so
            ' the user sees no alert after a good render.
            Response.End()
            DsData.Dispose()
            ReportDataSource1 = Nothing
        Catch eTAE As System.Threading.ThreadAbortException
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, failure and thread abort alike, releasing the connection.
            cn.Disconnect()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same shape of query as JB419印 but filters tb1.DIV = 20, returning rows for the
    ''' year gﾈﾝﾄﾞ and the prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSql As String
        Dim stuki As Date
        strSql = ""
        strSql = "select "
        strSql = strSql & " tb1.NENDO as tb1_NENDO" '年度
        strSql = strSql & ",tb1.TCD as tb1_TCD" '都道府県
        strSql = strSql & ",tb1.HCD as tb1_HCD" '保険者
        strSql = strSql & ",tb1.JB0012 as tb1_JB0012" '総数
        strSql = strSql & ",tb1.JB0013 as tb1_JB0013" 'グループA
        strSql = strSql & ",tb1.JB0014 as tb1_JB0014" 'グループB
        strSql = strSql & ",tb1.JB0015 as tb1_JB0015" 'グループC
        strSql = strSql & ",tb2.件数03 as tb2_件数03" '総数(1年目)
        strSql = strSql & ",tb2.JB001203 as tb2_JB001203" 'グループA(1年目)
        strSql = strSql & ",tb2.JB001303 as tb2_JB001303" 'グループB(1年目)
        strSql = strSql & ",tb2.JB001403 as tb2_JB001403" 'グループC(1年目)
        strSql = strSql & ",tb2.JB001503 as tb2_JB001503" 'グル－プ以外(1年目)
        ' The four era strings cover two years before, one year before, the year itself and the
        ' year after gﾈﾝﾄﾞ, spaces stripped.
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02" '2年目の年度
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01" '1年目の年度
        strSql = strSql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki" 'その年度
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1" '1年後の年度
        strSql = strSql & ", hm1.TNM as hm1_TNM" '都道府県名
        strSql = strSql & ", hm1.HNM as hm1_HNM" '保険者名
        strSql = strSql & ", tm1.TNM as tm1_TNM" '都道府県名
        ' Shows oldhcd when it is above zero, otherwise hcd, padded by FM000 to three digits, so
        ' 42 becomes 042.
        strSql = strSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" '保険者番号
        strSql = strSql & ", jm1.印刷F as jm1_印刷F"
        strSql = strSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSql = strSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSql = strSql & ", gm1.GENGO as gm1_GENGO"
        strSql = strSql & ", gm1.SDATE as gm1_SDATE"
        strSql = strSql & ", gm2.GENGO as gm2_GENGO"
        strSql = strSql & ", gm2.SDATE as gm2_SDATE"
        strSql = strSql & ", gm3.GENGO as gm3_GENGO"
        strSql = strSql & ", gm3.SDATE as gm3_SDATE"
        ' Because And is evaluated before Or, insurers 1 to 299, 0 and 999 give gﾈﾝｹﾞﾂ minus three
        ' months, and any other number, such as 500, gives minus two months.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                    DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSql = strSql & ",'" & stuki & "' as stuki"
        strSql = strSql & " from JB04001 as tb1"
        ' tb1 rows without a JB04002 row for the same year, prefecture and DIV01 are dropped.
        strSql = strSql & " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        strSql = strSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSql = strSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' GROUP BY over all listed columns collapses duplicate rows; only the prefecture-level row
        ' with HCD 000 and DIV 'J' is joined, and more than one distinct match multiplies the tb1
        ' rows.
        strSql = strSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' An era matches when its SDATE to EDATE range contains the yyyyMMdd date; gm1 uses gﾈﾝﾄﾞ,
        ' gm2 gﾈﾝｹﾞﾂ and gm3 stuki.
        strSql = strSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql = strSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSql = strSql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' No insurer condition, so all insurers of the prefecture appear, sorted by HCD.
        strSql = strSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.DIV = 20"
        strSql = strSql & " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        strSql = strSql & ";"
        Sql_Select_Set = strSql
    End Function
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        '------------------------------------------------------------------------------------------
        'メッセージボックス表示
        '​引数１　：　（I/ ) pMsg1 ÅEメッセージ
        '​引数２　：　（I/ ) pMsg2 ÅEメッセージ
        '​戻り値  ：　なチE
        '------------------------------------------------------------------------------------------
        Dim strMsg As String = "<script language=javascript>"
        ' The encoded texts cannot break out of the quoted alert argument, and \n splits the two
        ' messages over two lines.
        strMsg = strMsg & "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strMsg = strMsg & "<" & "/script>"
        Response.Write(strMsg)
    End Sub
    
End Class
