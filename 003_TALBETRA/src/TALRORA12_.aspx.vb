' Produces a PDF report for the current session's selection: on every load the page reads the
' parameter struct from the session, builds one SELECT statement from it, runs it over ODBC and
' binds the first result table to the local report TALRORA12印.rdlc. The rendered bytes replace the
' page output. Sql_Select_Set reads the fields that Page_Load copies from the session, so those
' fields must be filled before it is called. JMsgBox turns any other error into a browser alert.
Imports Microsoft.Reporting.WebForms
Public Class TALRORA12印
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Per-request copies of the session parameters, refilled on each load; Sql_Select_Set reads
    ''' them when building its query.
    ''' </summary>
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
        'セッションタイムアウトのチェック
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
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
        ' The key is 4 year digits, 6 year-month digits, then a 2-digit prefecture number, a
        ' 3-digit insurer number and a 2-digit div, giving 17 characters in all.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '印刷処理
        Dim lcls_Report0 As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim lcls_DB As New OdbcDbIf
        Dim lcls_DS As New DataSet("DataSet1")
        Dim lcls_RepDS As New ReportDataSource
        Dim Sql As String
        Sql = Sql_Select_Set()

        Try
            lcls_DB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only Tables(0) of the returned DataSet feeds the report.
            lcls_DS = lcls_DB.ExecuteSql3(Sql, -1)
            ' Reset clears any earlier report definition and data sources, so the source added
            ' below is the only one.
            ReportViewer1.Reset()
            '.RDLC名をセット（ローカル帳票の場合にレポート名を設定するには LocalReport.ReportPath プロパティを使用）
            ReportViewer1.LocalReport.ReportPath = lcls_Report0 & "TALRORA12印.rdlc"
            ' This name must match the dataset name inside TALRORA12印.rdlc.
            lcls_RepDS.Name = "DataSet1"
            lcls_RepDS.Value = lcls_DS.Tables(0)
            'Viewコントロールに作成したテーブルをデータソースとして設定
            ReportViewer1.LocalReport.DataSources.Add(lcls_RepDS)
            'PDFに出力表示
            Dim bytes() As Byte = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException, so the two cleanup lines after it do not
            ' run. The empty catch swallows that exception, and Finally still disconnects.
            Response.End()
            lcls_DS.Dispose()
            lcls_RepDS = Nothing
        Catch ex1 As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure is written into the response as an alert naming this method.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            lcls_DB.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the full statement by string concatenation. Every tb1 column gets a tb1_ alias, and
    ''' every joined column gets its table-alias prefix, for the report's field names.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        Sql_Select_Set = "select "

        Sql_Select_Set += " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.J1014 as tb1_J1014"
        Sql_Select_Set += ",tb1.J1015 as tb1_J1015"
        Sql_Select_Set += ",tb1.J1016 as tb1_J1016"
        Sql_Select_Set += ",tb1.J1018 as tb1_J1018"
        Sql_Select_Set += ",tb1.J1017 as tb1_J1017"
        Sql_Select_Set += ",tb1.J1019 as tb1_J1019"
        Sql_Select_Set += ",tb1.J2014 as tb1_J2014"
        Sql_Select_Set += ",tb1.J2015 as tb1_J2015"
        Sql_Select_Set += ",tb1.J2018 as tb1_J2018"
        Sql_Select_Set += ",tb1.J2017 as tb1_J2017"
        Sql_Select_Set += ",tb1.J2019 as tb1_J2019"
        Sql_Select_Set += ",tb1.J3014 as tb1_J3014"
        Sql_Select_Set += ",tb1.J3015 as tb1_J3015"
        Sql_Select_Set += ",tb1.J3018 as tb1_J3018"
        Sql_Select_Set += ",tb1.J3017 as tb1_J3017"
        Sql_Select_Set += ",tb1.J3019 as tb1_J3019"
        Sql_Select_Set += ",tb1.J4015 as tb1_J4015"
        Sql_Select_Set += ",tb1.J4016 as tb1_J4016"
        Sql_Select_Set += ",tb1.J4018 as tb1_J4018"
        Sql_Select_Set += ",tb1.J4014 as tb1_J4014"
        Sql_Select_Set += ",tb1.J4017 as tb1_J4017"
        Sql_Select_Set += ",tb1.J4019 as tb1_J4019"
        Sql_Select_Set += ",tb1.J1040 as tb1_J1040"
        Sql_Select_Set += ",tb1.J1041 as tb1_J1041"
        Sql_Select_Set += ",tb1.J2016 as tb1_J2016"
        Sql_Select_Set += ",tb1.J2040 as tb1_J2040"
        Sql_Select_Set += ",tb1.J2041 as tb1_J2041"
        Sql_Select_Set += ",tb1.J3016 as tb1_J3016"
        Sql_Select_Set += ",tb1.J3040 as tb1_J3040"
        Sql_Select_Set += ",tb1.J3041 as tb1_J3041"
        Sql_Select_Set += ",tb1.J4040 as tb1_J4040"
        Sql_Select_Set += ",tb1.J4041 as tb1_J4041"
        Sql_Select_Set += ",tb1.J1042 as tb1_J1042"
        Sql_Select_Set += ",tb1.J6014 as tb1_J6014"
        Sql_Select_Set += ",tb1.J6015 as tb1_J6015"
        Sql_Select_Set += ",tb1.J6016 as tb1_J6016"
        Sql_Select_Set += ",tb1.J6017 as tb1_J6017"
        Sql_Select_Set += ",tb1.J6040 as tb1_J6040"
        Sql_Select_Set += ",tb1.J6018 as tb1_J6018"
        Sql_Select_Set += ",tb1.J6041 as tb1_J6041"
        Sql_Select_Set += ",tb1.J6019 as tb1_J6019"
        Sql_Select_Set += ",tb1.J7014 as tb1_J7014"
        ' The era labels for the fiscal year −2, −1, 0 and +1 are computed in the application by
        ' GetWareki, with spaces removed, and sent as string literals.
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set += ", hm1.TNM as hm1_TNM"
        Sql_Select_Set += ", hm1.HNM as hm1_HNM"
        Sql_Select_Set += ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive, otherwise hcd, zero-padded to 3 digits; for example,
        ' oldhcd 0 with hcd 5 gives "005".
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
        ' VB's And binds tighter than Or, so insurer numbers 1–299, 0 or 999 go back 3 months from
        ' gﾈﾝｹﾞﾂ, and any other number goes back 2. For example, 150 goes back 3 months and 400
        ' goes back 2. IIf evaluates both DateAdd calls.
        Dim stuki As Date = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        Sql_Select_Set += ",'" & stuki & "' as stuki"
        Sql_Select_Set += " from JISNC12 as tb1"
        Sql_Select_Set += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql_Select_Set += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses duplicate 状況F rows; only rows with DIV 'J'
        ' join.
        Sql_Select_Set += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The GENGO row whose SDATE–EDATE range contains the date is chosen, with the date
        ' compared as fixed-width yyyyMMdd text.
        Sql_Select_Set += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' NENDO is compared with gﾈﾝﾄﾞ through VB's default Date-to-String conversion.
        Sql_Select_Set += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Sql_Select_Set += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 = 0 keeps only the session's insurer. gikbn1 = 1 keeps every insurer whose SEL in
        ' 保険者マスタ is 1. Any other value matches no rows.
        Sql_Select_Set += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        Sql_Select_Set += " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "
        ' Whatever the selection, rows are limited to HCD 1–887 and ordered by HCD.
        Sql_Select_Set += " and  tb1.HCD between 001 and 887"
        Sql_Select_Set += " order by tb1.hcd"
        Sql_Select_Set += ";"
    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim wMsg As String
        wMsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks, so each message stays inside the
        ' alert's string literal; the \n puts the method name and the message on separate lines.
        wMsg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        wMsg += "</script>"
        Response.Write(wMsg)
    End Sub


End Class
