' Builds a PDF report from JISNB rows and writes it straight to the response. The rows cover one
' prefecture and either one insurer or every insurer flagged in 保険者マスタ. Page_Load copies the
' session parameters into page fields, then Sql_Select_Set reads those fields to build a single
' SELECT string. The query result fills DataSet1 of the local report JNB0印1.rdlc, which sits in
' the application root. Errors other than the abort raised by Response.End are shown through
' JMsgBox as a browser alert, and the Finally block closes the connection.
Imports TALBETRA.ClsCommon
Imports Microsoft.Reporting.WebForms

Public Class JNB0印1
    Inherits System.Web.UI.Page

    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As DateTime
    Private gﾈﾝﾄﾞ As DateTime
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

    Private cm As New ClsCommon
    Private pm As New Param_Struct

    '帳票出力
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without Session("Param") the request is redirected to the login page with mode=timeout,
        ' and Redirect ends the request, so the field copies below do not run.
        If Session("Param") Is Nothing Then
            '直リンクではここを通る
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), Param_Struct)

        End If

        ' The fields are copied so Sql_Select_Set can read them directly. gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ drive
        ' the year filter, the Wareki columns and the GENGO joins.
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

        ' This is the physical path of the application root, ending in a separator, and the rdlc
        ' file name is appended to it.
        Dim ss As String = Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        '  rdlcファイルのパスを設定
        Dim dbif As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource()
        Dim sqlstr As String = Sql_Select_Set()

        Try
            dbif.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ds = dbif.ExecuteSql3(sqlstr, -1)


            'レポートのデータソースを設定
            ReportViewer1.Reset()
            ' Reset clears any earlier report definition and data sources before the path and
            ' DataSet1 are set.
            ReportViewer1.LocalReport.ReportPath = ss & "JNB0印1.rdlc"

            ' The data source name has to match the dataset name used in the rdlc, and only the
            ' first table of the query result is bound.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'レポートビュアー１を表示する

            Dim output As Byte() = ReportViewer1.LocalReport.Render("PDF")
            'ContentType設定
            Response.ContentType = "Application/pdf"
            ' The PDF bytes go out unbuffered through BinaryWrite, and Response.End then stops the
            ' page by raising the ThreadAbortException caught below.
            Response.BinaryWrite(output)
            Response.End()
            ds.Dispose()
            rds = Nothing

        Catch exThread As System.Threading.ThreadAbortException
            'Response.End()で発生する例外を無視

        Catch ex As Exception
            'エラー処理
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' This still runs after the ThreadAbortException from Response.End, so the connection
            ' is closed on every path through the Try.
            dbif.Disconnect()
        End Try


    End Sub

    Private Function Sql_Select_Set() As String
        Dim SqlStr As String = ""
        Dim ﾁｪｯｸ日付 As Date      '状況Ｆ

        '2019/04/18 令和対応 START -----------------------------------------------------------------

        SqlStr = "select "

        ' The table-prefixed aliases (tb1_, hm1_, tm1_, jm1_, gm1_ and so on) become the column
        ' names of the table bound to DataSet1.
        SqlStr = SqlStr & " tb1.NENDO as tb1_NENDO"
        SqlStr = SqlStr & ",tb1.TCD as tb1_TCD"
        SqlStr = SqlStr & ",tb1.HCD as tb1_HCD"
        SqlStr = SqlStr & ",tb1.J0011 as tb1_J0011"
        SqlStr = SqlStr & ",tb1.J0012 as tb1_J0012"
        SqlStr = SqlStr & ",tb1.J0013 as tb1_J0013"
        SqlStr = SqlStr & ",tb1.J0014 as tb1_J0014"
        SqlStr = SqlStr & ",tb1.J0015 as tb1_J0015"
        SqlStr = SqlStr & ",tb1.J0021 as tb1_J0021"
        SqlStr = SqlStr & ",tb1.J0022 as tb1_J0022"
        SqlStr = SqlStr & ",tb1.J0023 as tb1_J0023"
        SqlStr = SqlStr & ",tb1.J0024 as tb1_J0024"
        SqlStr = SqlStr & ",tb1.J0025 as tb1_J0025"
        SqlStr = SqlStr & ",tb1.J0031 as tb1_J0031"
        SqlStr = SqlStr & ",tb1.J0032 as tb1_J0032"
        SqlStr = SqlStr & ",tb1.J0033 as tb1_J0033"
        SqlStr = SqlStr & ",tb1.J0034 as tb1_J0034"
        SqlStr = SqlStr & ",tb1.J0035 as tb1_J0035"
        SqlStr = SqlStr & ",tb1.J0041 as tb1_J0041"
        SqlStr = SqlStr & ",tb1.J0042 as tb1_J0042"
        SqlStr = SqlStr & ",tb1.J0043 as tb1_J0043"
        SqlStr = SqlStr & ",tb1.J0044 as tb1_J0044"
        SqlStr = SqlStr & ",tb1.J0045 as tb1_J0045"
        SqlStr = SqlStr & ",tb1.J0095 as tb1_J0095"
        SqlStr = SqlStr & ",tb1.J0094 as tb1_J0094"
        SqlStr = SqlStr & ",tb1.J0093 as tb1_J0093"
        SqlStr = SqlStr & ",tb1.J0092 as tb1_J0092"
        SqlStr = SqlStr & ",tb1.J0091 as tb1_J0091"


        '追加項目
        SqlStr = SqlStr & ",'" & gskbn1.ToString().Replace("'", "''") & "' as tb1_gskbn1"

        ' Like tb1_gskbn1 above, this returns a parameter as a constant text column, with single
        ' quotes doubled so the value stays inside the SQL literal.
        SqlStr = SqlStr & ",'" & gskbn2.ToString().Replace("'", "''") & "' as tb1_gskbn2"


        ' These four constant columns hold GetWareki's text with all spaces removed, for two years
        ' before, one year before, the year of and one year after gﾈﾝﾄﾞ; for example, a gﾈﾝﾄﾞ of
        ' 2020-04-01 passes 2018-04-01, 2019-04-01, 2020-04-01 and 2021-04-01.
        SqlStr = SqlStr & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SqlStr = SqlStr & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SqlStr = SqlStr & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SqlStr = SqlStr & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"






        SqlStr = SqlStr & ", hm1.TNM as hm1_TNM"
        SqlStr = SqlStr & ", hm1.HNM as hm1_HNM"
        SqlStr = SqlStr & ", tm1.TNM as tm1_TNM"
        ' The old insurer code is used when it is above 0 and the current code otherwise,
        ' zero-padded to three digits, so 7 becomes 007.
        SqlStr = SqlStr & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000')" _
                        & " else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SqlStr = SqlStr & ", jm1.印刷F as jm1_印刷F"

        ' The jm1 subquery groups by every column it selects, so duplicate 状況F rows collapse into
        ' one, and the left join leaves these columns null when no row with DIV 'J' matches.
        SqlStr = SqlStr & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SqlStr = SqlStr & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        SqlStr = SqlStr & ", gm1.GENGO as gm1_GENGO"
        SqlStr = SqlStr & ", gm1.SDATE as gm1_SDATE"

        SqlStr = SqlStr & ", gm2.GENGO as gm2_GENGO"
        SqlStr = SqlStr & ", gm2.SDATE as gm2_SDATE"

        SqlStr = SqlStr & ", gm3.GENGO as gm3_GENGO"
        SqlStr = SqlStr & ", gm3.SDATE as gm3_SDATE"

        ''''給付対象者月のデータ

        ﾁｪｯｸ日付 = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' ﾁｪｯｸ日付 is three months before gﾈﾝｹﾞﾂ when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or from 1 to 299 (VB's
        ' And binds tighter than Or), and two months before otherwise. For a gﾈﾝｹﾞﾂ of 2020-06-01,
        ' insurer 150 gives 2020-03-01 and insurer 300 gives 2020-04-01.
        SqlStr = SqlStr & ",'" & ﾁｪｯｸ日付 & "' as stuki"

        SqlStr = SqlStr & " from JISNB as tb1"
        ' Both master joins are left joins, so a JISNB row is kept even when no insurer or
        ' prefecture row matches it.
        SqlStr = SqlStr & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SqlStr = SqlStr & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ''給付対象者ログテーブルからの取得


        SqlStr = SqlStr & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間" _
                        & " from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on" _
                        & " jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each GENGO alias picks the row whose SDATE..EDATE range contains a yyyyMMdd date: gm1
        ' for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for ﾁｪｯｸ日付. When nothing matches, that alias's columns
        ' are null.
        SqlStr = SqlStr & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND " & "gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SqlStr = SqlStr & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND " & "gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SqlStr = SqlStr & " left join GENGO as gm3 on gm3.SDATE <= '" & ﾁｪｯｸ日付.ToString("yyyyMMdd") & "' AND " & "gm3.EDATE >= '" & ﾁｪｯｸ日付.ToString("yyyyMMdd") & "'"


        'マスタ整合性

        SqlStr = SqlStr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                        & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " _
                        & gikbn1.ToString() & " = 0) or " _
                        & "( (select SEL from 保険者マスタ where " _
                        & " TCD = tb1.TCD " _
                        & " and  HCD = tb1.HCD) " _
                        & " = 1  and   " _
                        & gikbn1.ToString() & "= 1))" _
                        & "  and  tb1.HCD between 001 and 299"

        '2019/04/18 令和対応 END -----------------------------------------------------------------


        SqlStr = SqlStr & " order by tb1.hcd"

        ' The filter above keeps rows for year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ with HCD from 1
        ' to 299. When gikbn1 is 0 it keeps only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and when gikbn1 is 1 it
        ' keeps every insurer whose 保険者マスタ.SEL is 1; any other gikbn1 matches no rows.
        SqlStr = SqlStr & ";"

        Return SqlStr
    End Function


    ''' <summary>
    ''' Both parts are JavaScript-string-encoded so quotes or line breaks in the message cannot
    ''' break the alert, and they are shown on two lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim msg As String

        msg = "<script language=javascript>"
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"
        Response.Write(msg)
        Exit Sub

    End Sub


End Class
