' Builds one SELECT over the 状況F rows of division 'G' for the session's month and TCD, runs it
' through OdbcDbIf, binds the first result table to 進行状況G.rdlc as DataSet1, and sends the rendered
' PDF as the whole response. Page_Load first copies the session parameter structure into fields,
' and only then calls Sql_Select_Set, because the query text is built from those fields. A failure
' is shown to the user as a script alert through JMsgBox, except for the thread abort that ending
' the response raises.
Imports Microsoft.Reporting.WebForms
Imports System.Web
Public Class 進行状況G
    Inherits System.Web.UI.Page
    Dim guserid As String
    ''' <summary>
    ''' Compared with tb1.TCD in the main query and written into the SQL as a plain integer.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Sets how far back s月遡 reaches in Sql_Select_Set.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Filters tb1.TUKI, and is the base for s月遡 and the gm2 lookup.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Is the base for the gm1 lookup and for the four Wareki label columns.
    ''' </summary>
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
        'セッションタイムアウトによりログインページに遷移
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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim rptName As String
        ' The .rdlc file name is appended directly to this physical path, so the report file must
        ' sit in the application's root folder.
        rptName = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim mdb As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rptDs As New ReportDataSource()
        Dim strSQL As String

        ' Built before connecting, from the fields copied above.
        strSQL = Sql_Select_Set()

        Try
            '接続
            mdb.Connect("kokuho", "kokuho", "kokuho", -1)
            'DataSetを作成
            ds = mdb.ExecuteSql3(strSQL, -1)

            'レポートフォームとデータソースを指定する
            ReportViewer1.Reset()
            ' Reset clears any earlier report definition and data sources, so each load starts
            ' with only the path and source set here.
            ReportViewer1.LocalReport.ReportPath = rptName & "進行状況G.rdlc"

            'データソース追加
            rptDs.Name = "DataSet1"
            ' The name DataSet1 must match the dataset name declared inside the .rdlc, or the
            ' report cannot find its rows.
            rptDs.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rptDs)

            'PDF出力
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render( _
                                        "PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            'ブラウザへ出力
            Response.ContentType = "Application/pdf"

            ' The PDF bytes are the entire body, and Response.End stops the page so no markup
            ' follows them, raising ThreadAbortException as it does.
            Response.BinaryWrite(bytes)
            'Flush()を実行するとiframe内のPDF表示後にサーバーエラーとなる 2015/09/01
            Response.End()
            ds.Dispose()
            rptDs = Nothing

        Catch exThred As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' The thread abort from Response.End is caught by the empty handler above, so only
            ' real database, report or rendering errors reach this alert.
            JMsgBox("Page_Load", ex.Message)

        Finally
            ' Runs on success, on error and on the thread abort alike, so the connection is closed
            ' on every path.
            mdb.Disconnect()
        End Try
    End Sub
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""


        ' The aliases given below become the field names that DataSet1 exposes to the report.
        strSQL = "select "
        strSQL = strSQL & " tb1.TUKI as tb1_TUKI" 'ＤＢデータ/データセットフィールド
        strSQL = strSQL & ",tb1.TCD as tb1_TCD" 'ＤＢデータ/データセットフィールド
        strSQL = strSQL & ",tb1.HCD as tb1_HCD" 'ＤＢデータ/データセットフィールド
        strSQL = strSQL & ",tb1.ﾁｪｯｸF as tb1_ﾁｪｯｸF" 'ＤＢデータ/データセットフィールド
        strSQL = strSQL & ",tb1.ﾌﾛｯﾋﾟｨF as tb1_ﾌﾛｯﾋﾟｨF" 'ＤＢデータ/データセットフィールド
        strSQL = strSQL & ",tb1.完了F as tb1_完了F" 'ＤＢデータ/データセットフィールド
        strSQL = strSQL & ",tb1.ﾁｪｯｸ日付 as tb1_ﾁｪｯｸ日付" 'ＤＢデータ/データセットフィールド
        ' Times are formatted in SQL as HH24:MI:SS text, so the report receives strings.
        strSQL = strSQL & ",to_char(tb1.ﾁｪｯｸ時間,'HH24:MI:SS') as tb1_ﾁｪｯｸ時間" 'ＤＢデータ/データセットフィールド
        strSQL = strSQL & ",tb1.印刷日付 as tb1_印刷日付" 'ＤＢデータ/データセットフィールド
        strSQL = strSQL & ",to_char(tb1.印刷時間,'HH24:MI:SS') as tb1_印刷時間" 'ＤＢデータ/データセットフィールド
        strSQL = strSQL & ",tb2.G_ADD as tb2_G_ADD" 'ＤＢデータ/データセットフィールド
        strSQL = strSQL & ",tb2.G_FPD as tb2_G_FPD" 'ＤＢデータ/データセットフィールド
        '2015/09/04 追加（2年前〜今年度）
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        ' With the lines before and after it, this adds four constant columns from the GetWareki
        ' text of gﾈﾝﾄﾞ shifted by -2, -1, 0 and +1 years, with spaces removed. For example, gﾈﾝﾄﾞ
        ' 2015-04-01 uses 2013-04-01, 2014-04-01, 2015-04-01 and 2016-04-01, and every row carries
        ' the same four values.
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive and pads to three digits, so oldhcd 0 and hcd 7 give
        ' "007".
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"
        ' Counts completed rows (完了F = 1) with G_ADD = 1 for the same TUKI and TCD. Group By
        ' returns one row or none, so when nothing matches the column is NULL, not 0.
        strSQL = strSQL & ", (Select Count(*) As Cnt From 状況F As jo Left Join 報告マスタ As ho On jo.TCD = ho.TCD And jo.HCD = ho.HCD " _
           & "Where jo.TUKI = tb1.TUKI And jo.TCD = tb1.TCD And jo.HCD Between 1 And 887 And jo.DIV = 'G' And jo.完了F = 1 And ho.G_ADD = 1 Group By jo.TUKI , jo.TCD) as 件子"
        ' Counts master rows with G_ADD = 1 for the TCD over the same HCD range. With no match it
        ' is also NULL.
        strSQL = strSQL & ", (Select Count(*) As Cnt From 報告マスタ Where TCD = tb1.TCD And HCD Between 1 And 887 And G_ADD = 1 Group By TCD) as 件母"
        ' And binds tighter than Or, so the three-month case is (1 to 299) or 0 or 999. For
        ' example, with gﾈﾝｹﾞﾂ 2015-06-01, code 150 gives 2015-03-01 and code 300 gives
        ' 2015-04-01.
        Dim s月遡 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                               DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date becomes text through the default Date-to-String conversion, so its format
        ' follows the server's current culture.
        strSQL = strSQL & ",'" & s月遡 & "' as stuki"

        strSQL = strSQL & " from 状況F as tb1"
        ' The inner join drops status rows that have no 報告マスタ row. The left joins below keep every
        ' row and leave their columns null when no row is found.
        strSQL = strSQL & " inner join 報告マスタ as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The dates are compared as yyyyMMdd text, which sorts in the same order as the dates
        ' themselves. When no GENGO range covers the date, the gm1 columns are null.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & s月遡.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & s月遡.ToString("yyyyMMdd") & "'"

        ' Like stuki, the TUKI literal uses the culture-dependent date text, so it must match how
        ' TUKI is stored.
        strSQL = strSQL & "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & " and " _
            & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD Between 1 and 887 and tb1.DIV = 'G'"
        strSQL = strSQL & " ORDER BY " 'ソート条件のetc.
        strSQL = strSQL & " tb1.HCD ASC"
        strSQL = strSQL & ";"

        Return strSQL
    End Function

    ''' <summary>
    ''' JavaScriptStringEncode keeps quotes in the messages from ending the alert string. The VB
    ''' "\n" reaches the browser as an escape and shows as a line break.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strMSG As String
        strMSG = "<script language=javascript>"
        strMSG = strMSG & "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strMSG = strMSG & "</script>"
        Response.Write(strMSG)
    End Sub

End Class
