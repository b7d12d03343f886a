' Renders the JT02印7.rdlc local report as a PDF for the NENDO and TCD held in the session, and
' writes the bytes as the entire response. Page_Load loads Param_Struct from the session into page
' fields. Sql_Select_Set then turns those fields into one SELECT over JISKT02, joined to 保険者マスタ,
' 都道府県ﾏｽﾀ, 状況F and GENGO. The first result table becomes the data source DataSet1. Ending the
' response raises an abort that is swallowed, other errors become a JMsgBox alert, and Disconnect
' is called in every case.
Option Explicit On

'2024/5/7 印刷機能統一化対応(個別保険者設定) 

Imports Microsoft.Reporting.WebForms
Imports System.Web

Public Class JT02印7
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
        ' When the session has no Param, the user is sent to login with mode=timeout;
        ' Response.Redirect ends the request, so the code after this block can assume Param is
        ' present.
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
        ' For 2024, 2024-04, 13, 305 and 2 this gives 20242024041330502. Padding only widens a
        ' value: 7 becomes 007 in the d3 part, but 1000 stays 1000.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") _
                & gﾈﾝｹﾞﾂ.ToString("yyyyMM") _
                & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") _
                & gdiv.ToString("d2")

        ' 4.レポート実施
        Dim sPath As String
        sPath = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim OraDB As New OdbcDbIf
        Dim ds As New System.Data.DataSet("DataSet1")
        '印刷用データ抽出 
        Dim rd1 As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim sSql As String = Sql_Select_Set()

        Try
            OraDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ds = OraDB.ExecuteSql3(sSql, -1)
            'PDF出力
            Me.ReportViewer1.Reset()
            Me.ReportViewer1.LocalReport.ReportPath = sPath + "JT02印7.rdlc"
            ' This name has to equal the dataset name defined in JT02印7.rdlc, because local
            ' reports match data sources by name; the report's fields are the column aliases from
            ' Sql_Select_Set.
            rd1.Name = "DataSet1"        ' データセット名
            rd1.Value = ds.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(rd1)
            Dim bytes As Byte() = Me.ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException to stop the request; the empty Catch keeps
            ' that from reaching JMsgBox, and the Finally block still calls Disconnect.
            Response.End()
            ds.Dispose()
            rd1 = Nothing
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            OraDB.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the report's SELECT from the page fields, so Page_Load must fill them first; each
    ''' value goes into the SQL text directly as a literal.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""
        Sql_Select_Set = "select "
        Sql_Select_Set += " tb1.J0014 as tb1_J0014"
        Sql_Select_Set += ",tb1.J0004 as tb1_J0004"
        Sql_Select_Set += ",tb1.J0294 as tb1_J0294"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set += ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set += ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set += ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set += ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set += ",tb1.J0063 as tb1_J0063"
        Sql_Select_Set += ",tb1.J0064 as tb1_J0064"
        Sql_Select_Set += ",tb1.J0065 as tb1_J0065"
        Sql_Select_Set += ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set += ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set += ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set += ",tb1.J0074 as tb1_J0074"
        Sql_Select_Set += ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set += ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set += ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set += ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set += ",tb1.J0084 as tb1_J0084"
        Sql_Select_Set += ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set += ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set += ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set += ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set += ",tb1.J0094 as tb1_J0094"
        Sql_Select_Set += ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set += ",tb1.STUKI as tb1_STUKI"
        Sql_Select_Set += ",tb1.ETUKI as tb1_ETUKI"
        Sql_Select_Set += ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set += ",tb1.J0005 as tb1_J0005"
        Sql_Select_Set += ",tb1.J0295 as tb1_J0295" 'J0295 2223 後期準備
        Sql_Select_Set += ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set += ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set += ",tb1.J0123 as tb1_J0123"
        Sql_Select_Set += ",tb1.J0124 as tb1_J0124"
        Sql_Select_Set += ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set += ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set += ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set += ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set += ",tb1.J0144 as tb1_J0144"
        Sql_Select_Set += ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set += ",tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ", hm1.TNM as hm1_TNM"
        Sql_Select_Set += ", hm1.HNM as hm1_HNM"
        Sql_Select_Set += ", tm1.TNM as tm1_TNM"
        ' Picks oldhcd if it is above 0 and hcd otherwise, formatted to three digits by FM000 with
        ' no padding space: oldhcd 0 with hcd 7 gives 007, and oldhcd 41 gives 041.
        Sql_Select_Set += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql_Select_Set += ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql_Select_Set += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        '2019/6/25 ADD S
        '和暦変換
        Sql_Select_Set += ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        ' Both Wareki columns add an era year after the GENGO text; the year is the date's
        ' calendar year minus the year in the first four characters of SDATE, plus one. ETUKI in
        ' 2021 with SDATE 20190501 gives 3.
        Sql_Select_Set += ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"
        '2019/6/25 ADD E

        '2019/04/19 ADD S
        Sql_Select_Set += ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set += ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set += ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set += ", gm2.SDATE as gm2_SDATE"
        'stuki書き方統一のため追加
        Sql_Select_Set += ", gm3.GENGO as gm3_GENGO"
        ' gm3 matches stuki, which is computed next: gﾈﾝｹﾞﾂ moved back three months when
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or 1 to 299, and two months otherwise. From 2024-06-01, 250 gives
        ' 2024-03-01 and 400 gives 2024-04-01; stuki is also returned as a constant column.
        Sql_Select_Set += ", gm3.SDATE as gm3_SDATE"
        '2019/04/19 ADD E

        Dim stuki As Date = IIf(
                                (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                                DateAdd("m", -3, gﾈﾝｹﾞﾂ),
                                DateAdd("m", -2, gﾈﾝｹﾞﾂ)
                                )

        '2019/04/19 ADD S
        Sql_Select_Set += ",'" + stuki + "' as stuki"
        '2019/04/19 ADD E

        Sql_Select_Set += " from JISKT02 as tb1"
        Sql_Select_Set += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql_Select_Set += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' 状況F is reduced to distinct rows by grouping on all its selected columns and joined only
        ' where DIV is 'S'. The left joins keep JISKT02 rows whose lookups are missing, with nulls
        ' in those columns.
        Sql_Select_Set += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='S'"
        '2019/04/19 ADD S
        Sql_Select_Set += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        Sql_Select_Set += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        ' The stuki column above joins the Date into the text with +, but this join formats stuki
        ' as yyyyMMdd so it can be compared with the SDATE and EDATE text, as gm1 and gm2 do with
        ' gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ.
        Sql_Select_Set += " left join GENGO as gm3 on gm3.SDATE <= '" + stuki.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + stuki.ToString("yyyyMMdd") + "'"
        '2019/04/19 ADD E

        '2019/6/25 ADD S
        'STUKIとETUKIの和暦変換
        Sql_Select_Set += " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        Sql_Select_Set += " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"
        '2019/6/25 ADD E

        Sql_Select_Set += "  where tb1.NENDO =  '" + gﾈﾝﾄﾞ + "' " _
                        + " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " " _
                        + " and  tb1.HCD between 300 and 887 " _
                        + " and  ( ( " _
                        + " " + gikbn1.ToString + " = 0 " _
                        + " and  tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " )" _
                        + " or  (" _
                        + " " + gikbn1.ToString + "= 1 " _
                        + " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1 ) )"

        ' Rows are filtered above to HCD 300 to 887 in the session's NENDO and TCD. If gikbn1 is
        ' 0, only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept; if it is 1, each HCD whose 保険者マスタ SEL is
        ' 1 is kept; other values keep no rows.
        Sql_Select_Set += " ORDER BY tb1.hcd "

        Sql_Select_Set += ";"

    End Function
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strMsg As String

        '>>>20171101
        strMsg = "<script language=javascript>"
        ' Each message is escaped with JavaScriptStringEncode so quotes or line breaks cannot end
        ' the alert string early; the \n is literal text in VB and becomes a newline only in
        ' JavaScript.
        strMsg += "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strMsg += "</script>"
        Response.Write(strMsg)
        '<<<<<
    End Sub
End Class
