' Builds a PDF report for the session's prefecture, insurer and fiscal year. Page_Load copies the
' session's parameter structure into the page fields, then calls Sql_Select_Set, which reads those
' fields to assemble one query over JISY01 joined with the master tables. The query runs over
' ODBC, and its first result table is bound as "DataSet1" to the J01印1.rdlc local report. The
' rendered bytes are streamed back as the whole response, and JMsgBox reports any failure as a
' script alert.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Math
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.HtmlControls


Public Class J01印1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are refilled from Session("Param") on every load, and Sql_Select_Set reads
    ''' them, so they must be assigned before the query is built.
    ''' </summary>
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
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without session parameters the user is sent to the login page in timeout mode; otherwise
        ' the stored structure is cast and used.
        If Session("Param") Is Nothing Then Response.Redirect("../KLKYO/login.aspx?mode=timeout") Else pm = CType(Session("Param"), ClsCommon.Param_Struct)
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

        ' For example, fiscal year 2016, month 2016-05, prefecture 1, insurer 5 and division 3
        ' give "2016"+"201605"+"01"+"005"+"03".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        '***共通　コントロール処理

        Dim RptParth As String
        ' The report file is looked up in the application's root folder on disk.
        RptParth = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim obj As OdbcDbIf = New OdbcDbIf
        Dim ds As DataSet = New DataSet("DataSet1")  'DataSetのオブジェクトを生成します。
        Dim rd As ReportDataSource = New ReportDataSource()
        ' The query is built before the Try block, so an exception raised while building it is not
        ' handled by the Catch clauses below.
        Dim Sql As String = Sql_Select_Set()

        Try

            obj.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ds = obj.ExecuteSql3(Sql, -1)

            ' Reset clears any earlier report definition and data sources before the new path and
            ' source are set.
            ReportViewer1.Reset()

            'ﾚﾎﾟｰﾄﾊﾟｽへファイル名をつなぐ
            ReportViewer1.LocalReport.ReportPath = RptParth & "J01印1.rdlc"

            'ソースに名前をつけてそこに表にをデーターバインドする(テーブルが複数あった場合DATASET1,2と最後にインクリメントされる)
            rd.Name = "DataSet1"
            ' The name "DataSet1" must match the dataset name inside the RDLC; only the first
            ' table returned is bound.
            rd.Value = ds.Tables(0)
            '表をソースに追加する
            ReportViewer1.LocalReport.DataSources.Add(rd)


            ' The PDF is rendered in memory and written as raw bytes with a PDF content type,
            ' replacing normal page output.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End aborts the thread, so the two cleanup lines after it do not run; the
            ' empty ThreadAbortException handler keeps this from being shown as an error, and
            ' Finally still disconnects.
            Response.End()

            ds.Dispose()
            rd = Nothing

        Catch thread As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Other failures are reported through a browser alert naming the method, rather than
            ' being rethrown.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            obj.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the full SELECT as one string, with the session values embedded directly as
    ''' literals.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim mSQLCmd As String
        mSQLCmd = ""
        mSQLCmd = "select "
        mSQLCmd &= " tb1.J0061 as tb1_J0061" '実施期間管内
        mSQLCmd &= ",tb1.J0062 as tb1_J0062" '対象人口管内(人)
        mSQLCmd &= ",tb1.J0063 as tb1_J0063" '１次判定対象管内(人)
        mSQLCmd &= ",tb1.J0064 as tb1_J0064" '２次判定対象管内(人)
        mSQLCmd &= ",tb1.J0065 as tb1_J0065" '特定(９項目以上)管内(人)
        mSQLCmd &= ",tb1.J0066 as tb1_J0066" '特定(６項目以上)管内(人)
        mSQLCmd &= ",tb1.J0071 as tb1_J0071" '実施期間管外
        mSQLCmd &= ",tb1.J0072 as tb1_J0072" '対象人口管外(人)
        mSQLCmd &= ",tb1.J0073 as tb1_J0073" '１次判定対象管外(人)
        mSQLCmd &= ",tb1.J0074 as tb1_J0074" '２次判定対象管外(人)
        mSQLCmd &= ",tb1.J0081 as tb1_J0081" '実施期間合計
        mSQLCmd &= ",tb1.J0082 as tb1_J0082" '対象人口合計(人)
        mSQLCmd &= ",tb1.J0083 as tb1_J0083" '１次判定対象合計(人)
        mSQLCmd &= ",tb1.J0084 as tb1_J0084" '２次判定対象合計(人)
        mSQLCmd &= ",tb1.J0091 as tb1_J0091" '実施期間集中
        mSQLCmd &= ",tb1.J0092 as tb1_J0092" '対象人口集中管内(人)
        mSQLCmd &= ",tb1.J0093 as tb1_J0093" '１次判定対象集中(人)
        mSQLCmd &= ",tb1.J0094 as tb1_J0094" '２次判定対象集中(人)
        mSQLCmd &= ",tb1.NENDO as tb1_NENDO"
        mSQLCmd &= ",tb1.TCD as tb1_TCD"
        mSQLCmd &= ",tb1.HCD as tb1_HCD"
        '2016増'
        mSQLCmd &= ",tb1.J0121 as tb1_J0121"
        mSQLCmd &= ",tb1.J0122 as tb1_J0122"
        mSQLCmd &= ",tb1.J0123 as tb1_J0123"
        mSQLCmd &= ",tb1.J0124 as tb1_J0124"

        mSQLCmd &= ",tb1.J0141 as tb1_J0141"
        mSQLCmd &= ",tb1.J0142 as tb1_J0142"
        mSQLCmd &= ",tb1.J0143 as tb1_J0143"
        mSQLCmd &= ",tb1.J0144 as tb1_J0144"

        mSQLCmd &= ",tb1.J0171 as tb1_J0171"
        mSQLCmd &= ",tb1.J0172 as tb1_J0172"
        mSQLCmd &= ",tb1.J0173 as tb1_J0173"
        mSQLCmd &= ",tb1.J0174 as tb1_J0174"


        ' A correlated subquery pulls DIV from the insurer master for each row's TCD/HCD pair.
        mSQLCmd &= ",(select DIV from 保険者マスタ where " _
                & " TCD=tb1.TCD " _
                & " and " _
                & " HCD=tb1.HCD) as DIV"

        ' Four era-year labels, from two years before the fiscal year to one year after, are
        ' returned as constant columns with spaces removed, so the report can print them.
        mSQLCmd &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        mSQLCmd &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        mSQLCmd &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        mSQLCmd &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        ''保険者マスタ

        mSQLCmd &= ", hm1.TNM as hm1_TNM"
        mSQLCmd &= ", hm1.HNM as hm1_HNM"

        ''都道府県ﾏｽﾀ

        mSQLCmd &= ", tm1.TNM as tm1_TNM"

        ''追加 2014/09/28 
        mSQLCmd &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ''状況FﾏｽﾀＷｷｰｸ

        mSQLCmd &= ", jm1.印刷F as jm1_印刷F"
        mSQLCmd &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        mSQLCmd &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ''元号ﾏｽﾀ

        mSQLCmd &= ", gm1.GENGO as gm1_GENGO"
        mSQLCmd &= ", gm1.SDATE as gm1_SDATE"

        mSQLCmd &= ", gm2.GENGO as gm2_GENGO"
        mSQLCmd &= ", gm2.SDATE as gm2_SDATE"

        mSQLCmd &= ", gm3.GENGO as gm3_GENGO"
        mSQLCmd &= ", gm3.SDATE as gm3_SDATE"

        ''2015年5月分以降は月ごとアップに改定となりますので、4月と5月が和暦が表示されないための処理
        ''2015年10月にタイトルの変更
        Dim stuki As Date
        ' Insurer numbers 0, 1–299 and 999 step back three months, and all others step back two.
        ' For example, month 2015-06 gives 2015-03 for insurer 10 but 2015-04 for insurer 300.
        stuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is embedded using the default Date-to-string conversion, so its text follows
        ' the server culture.
        mSQLCmd &= ",'" & stuki & "' as stuki"


        mSQLCmd += " from JISY01 as tb1"

        ''保険者マスタ

        mSQLCmd &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & " hm1.HCD = tb1.HCD"

        ''都道府県ﾏｽﾀ

        mSQLCmd &= " left join 都道府県ﾏｽﾀ as tm1 on " & "tm1.TCD = tb1.TCD"

        ''状況FﾏｽﾀＷｷｰｸ

        mSQLCmd &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on " _
                            & "jm1.NENDO=tb1.NENDO " _
                            & "and jm1.TCD=tb1.TCD " _
                            & "and jm1.HCD=tb1.HCD " _
                            & "and jm1.DIV='J'"

        ''元号ﾏｽﾀ

        mSQLCmd &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' The era rows are matched by comparing yyyyMMdd strings against SDATE/EDATE: gm1 by
        ' fiscal year, gm2 by month, and gm3 by the shifted month.
        mSQLCmd &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        mSQLCmd &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' When gikbn1 is 0, only the session insurer is selected; when it is 1, every insurer
        ' flagged SEL=1 in the master is selected. In both cases HCD must lie between 1 and 299.
        mSQLCmd &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  " &
                   "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( " &
                   "(select SEL from 保険者マスタ where  " &
                    "TCD = tb1.TCD " &
                    " and  " &
                    "HCD = tb1.HCD)  = 1 " &
                    " and   " &
                    gikbn1.ToString() & "= 1))  and  " & "tb1.HCD between 001 and 299"

        ' Sorting by insurer number fixes the row order in the report.
        mSQLCmd &= " order by tb1.hcd"
        mSQLCmd &= ";"

        Return mSQLCmd

    End Function


    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim s As String
        s = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters so the messages stay inside
        ' the alert's string literal, and the literal \n becomes a line break in JavaScript.
        s = s & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        s = s & "</script>"
        Response.Write(s)
    End Sub

End Class
