' Builds a PDF report when the page loads and sends it straight back as the HTTP response.
' Page_Load copies the selection values stored in Session("Param") into page fields, and only then
' calls Sql_Select_Set, because that function reads those fields to build its query. The query
' runs over ODBC, and its first result table is bound to a local RDLC report, which is rendered to
' PDF bytes. Exceptions other than the thread abort are shown to the user as a JavaScript alert
' through JMsgBox.
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports System.IO
Imports System.Threading

Public Class JT022印63
    Inherits System.Web.UI.Page
    Dim guserid As String

    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer

    Dim gmenu As String
    ''' <summary>
    ''' Sql_Select_Set reads gikbn1 to choose its filter: 0 limits the report to the single insurer
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every insurer whose SEL flag in 保険者マスタ is 1.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    ''' <summary>
    ''' Declared with upper bound 8, so it holds nine elements, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '★Session("Param")がない場合はログイン画面に飛ばす
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, which throws
            ' ThreadAbortException and stops the rest of this handler from running.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            ' DirectCast succeeds only if the session object really is a ClsCommon.Param_Struct;
            ' any other type throws InvalidCastException.
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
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

        ' Joins the fiscal year, the year and month, and zero-padded numbers into a fixed-width
        ' string. For example, prefecture 5 gives "05", insurer 12 gives "012" and division 1
        ' gives "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        Dim path As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim dbif As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource


        Dim pSQL As String
        pSQL = Sql_Select_Set()
        Dim connected As Boolean = False

        Try

            With dbif
                .Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
                ' Set right after Connect succeeds, so the Finally block closes only a connection
                ' that was actually opened.
                connected = True
                ds = .ExecuteSql3(pSQL, -1)

                ' Reset clears any report definition and data sources left on the viewer, so the
                ' single DataSources.Add below is the only source.
                ReportViewer1.Reset()
                ReportViewer1.LocalReport.ReportPath = path & "JT022印63.rdlc"
                ' This name must match the dataset name declared inside the RDLC file, or
                ' rendering fails to find its data.
                rds.Name = "DataSet1"
                rds.Value = ds.Tables(0)
                ReportViewer1.LocalReport.DataSources.Add(rds)

                Dim byteViewer As Byte()
                ' Render("PDF") returns the whole document as one byte array, which is then
                ' written out as the entire response body.
                byteViewer = ReportViewer1.LocalReport.Render("PDF")

                Response.ContentType = "Application/pdf"
                Response.BinaryWrite(byteViewer)
                ' Response.End throws ThreadAbortException, so on success the lines below it do
                ' not run and connected is still True when Finally runs.
                Response.End()

                .Disconnect()
                connected = False

                ds.Dispose()
                rds = Nothing

            End With
        Catch thx As Threading.ThreadAbortException

        Catch ex As Exception
            ' ThreadAbortException from Response.End or Redirect is caught by the empty handler
            ' above, so only real failures reach this alert.
            Call JMsgBox("Page_Load", ex.Message)

        Finally
            If connected Then
                dbif.Disconnect()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT statement. Table tb1 is inner-joined to tb2 through tb5 on NENDO, TCD and
    ''' HCD, so a row appears only when all five tables have that key. Each column is aliased with
    ''' its table prefix, so fields from different tables stay distinct in the report dataset.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim pSQL As String = ""

        pSQL = "select "
        pSQL += " tb1.TCD as tb1_TCD"
        pSQL += ",tb1.HCD as tb1_HCD"
        pSQL += ",tb1.J0181 as tb1_J0181"
        pSQL += ",tb1.J0182 as tb1_J0182"
        pSQL += ",tb1.J0183 as tb1_J0183"
        pSQL += ",tb1.J0191 as tb1_J0191"
        pSQL += ",tb1.J0192 as tb1_J0192"
        pSQL += ",tb1.J0193 as tb1_J0193"
        pSQL += ",tb1.J0201 as tb1_J0201"
        pSQL += ",tb1.J0202 as tb1_J0202"
        pSQL += ",tb1.J0203 as tb1_J0203"
        pSQL += ",tb1.J0211 as tb1_J0211"
        pSQL += ",tb1.J0212 as tb1_J0212"
        pSQL += ",tb1.J0213 as tb1_J0213"
        pSQL += ",tb1.J0221 as tb1_J0221"
        pSQL += ",tb1.J0222 as tb1_J0222"
        pSQL += ",tb1.J0223 as tb1_J0223"
        pSQL += ",tb1.J0231 as tb1_J0231"
        pSQL += ",tb1.J0232 as tb1_J0232"
        pSQL += ",tb1.J0233 as tb1_J0233"
        pSQL += ",tb1.J0241 as tb1_J0241"
        pSQL += ",tb1.J0242 as tb1_J0242"
        pSQL += ",tb1.J0243 as tb1_J0243"
        pSQL += ",tb1.J0251 as tb1_J0251"
        pSQL += ",tb1.J0252 as tb1_J0252"
        pSQL += ",tb1.J0253 as tb1_J0253"
        pSQL += ",tb1.STUKI as tb1_STUKI"
        pSQL += ",tb1.ETUKI as tb1_ETUKI"
        pSQL += ",tb1.NENDO as tb1_NENDO"
        pSQL += ",tb2.J0761 as tb2_J0761"
        pSQL += ",tb2.J0762 as tb2_J0762"
        pSQL += ",tb2.J0763 as tb2_J0763"
        pSQL += ",tb2.J0771 as tb2_J0771"
        pSQL += ",tb2.J0772 as tb2_J0772"
        pSQL += ",tb2.J0773 as tb2_J0773"
        pSQL += ",tb2.J0781 as tb2_J0781"
        pSQL += ",tb2.J0782 as tb2_J0782"
        pSQL += ",tb2.J0783 as tb2_J0783"
        pSQL += ",tb2.J0791 as tb2_J0791"
        pSQL += ",tb2.J0792 as tb2_J0792"
        pSQL += ",tb2.J0793 as tb2_J0793"
        pSQL += ",tb2.J0801 as tb2_J0801"
        pSQL += ",tb2.J0802 as tb2_J0802"
        pSQL += ",tb2.J0803 as tb2_J0803"
        pSQL += ",tb2.J0811 as tb2_J0811"
        pSQL += ",tb2.J0812 as tb2_J0812"
        pSQL += ",tb2.J0813 as tb2_J0813"
        pSQL += ",tb2.J0821 as tb2_J0821"
        pSQL += ",tb2.J0822 as tb2_J0822"
        pSQL += ",tb2.J0823 as tb2_J0823"
        pSQL += ",tb2.J0831 as tb2_J0831"
        pSQL += ",tb2.J0832 as tb2_J0832"
        pSQL += ",tb2.J0833 as tb2_J0833"
        pSQL += ",tb2.J3091 as tb2_J3091"
        pSQL += ",tb2.J3092 as tb2_J3092"
        pSQL += ",tb2.J3093 as tb2_J3093"
        pSQL += ",tb2.J3101 as tb2_J3101"
        pSQL += ",tb2.J3102 as tb2_J3102"
        pSQL += ",tb2.J3103 as tb2_J3103"
        pSQL += ",tb2.J3111 as tb2_J3111"
        pSQL += ",tb2.J3112 as tb2_J3112"
        pSQL += ",tb2.J3113 as tb2_J3113"
        pSQL += ",tb2.J3121 as tb2_J3121"
        pSQL += ",tb2.J3122 as tb2_J3122"
        pSQL += ",tb2.J3123 as tb2_J3123"
        pSQL += ",tb2.J3131 as tb2_J3131"
        pSQL += ",tb2.J3132 as tb2_J3132"
        pSQL += ",tb2.J3133 as tb2_J3133"
        pSQL += ",tb2.J3141 as tb2_J3141"
        pSQL += ",tb2.J3142 as tb2_J3142"
        pSQL += ",tb2.J3143 as tb2_J3143"
        pSQL += ",tb2.J3151 as tb2_J3151"
        pSQL += ",tb2.J3152 as tb2_J3152"
        pSQL += ",tb2.J3153 as tb2_J3153"
        pSQL += ",tb2.J3161 as tb2_J3161"
        pSQL += ",tb2.J3162 as tb2_J3162"
        pSQL += ",tb2.J3163 as tb2_J3163"
        pSQL += ",tb3.J0841 as tb3_J0841"
        pSQL += ",tb3.J0842 as tb3_J0842"
        pSQL += ",tb3.J0843 as tb3_J0843"
        pSQL += ",tb3.J0851 as tb3_J0851"
        pSQL += ",tb3.J0852 as tb3_J0852"
        pSQL += ",tb3.J0853 as tb3_J0853"
        pSQL += ",tb3.J0861 as tb3_J0861"
        pSQL += ",tb3.J0862 as tb3_J0862"
        pSQL += ",tb3.J0863 as tb3_J0863"
        pSQL += ",tb3.J0871 as tb3_J0871"
        pSQL += ",tb3.J0872 as tb3_J0872"
        pSQL += ",tb3.J0873 as tb3_J0873"
        pSQL += ",tb3.J0881 as tb3_J0881"
        pSQL += ",tb3.J0882 as tb3_J0882"
        pSQL += ",tb3.J0883 as tb3_J0883"
        pSQL += ",tb3.J0891 as tb3_J0891"
        pSQL += ",tb3.J0892 as tb3_J0892"
        pSQL += ",tb3.J0893 as tb3_J0893"
        pSQL += ",tb3.J0901 as tb3_J0901"
        pSQL += ",tb3.J0902 as tb3_J0902"
        pSQL += ",tb3.J0903 as tb3_J0903"
        pSQL += ",tb3.J0911 as tb3_J0911"
        pSQL += ",tb3.J0912 as tb3_J0912"
        pSQL += ",tb3.J0913 as tb3_J0913"
        pSQL += ",tb3.J1091 as tb3_J1091"
        pSQL += ",tb3.J1092 as tb3_J1092"
        pSQL += ",tb3.J1093 as tb3_J1093"
        pSQL += ",tb3.J1101 as tb3_J1101"
        pSQL += ",tb3.J1102 as tb3_J1102"
        pSQL += ",tb3.J1103 as tb3_J1103"
        pSQL += ",tb3.J1111 as tb3_J1111"
        pSQL += ",tb3.J1112 as tb3_J1112"
        pSQL += ",tb3.J1113 as tb3_J1113"
        pSQL += ",tb3.J1121 as tb3_J1121"
        pSQL += ",tb3.J1122 as tb3_J1122"
        pSQL += ",tb3.J1123 as tb3_J1123"
        pSQL += ",tb3.J1131 as tb3_J1131"
        pSQL += ",tb3.J1132 as tb3_J1132"
        pSQL += ",tb3.J1133 as tb3_J1133"
        pSQL += ",tb3.J1141 as tb3_J1141"
        pSQL += ",tb3.J1142 as tb3_J1142"
        pSQL += ",tb3.J1143 as tb3_J1143"
        pSQL += ",tb3.J1151 as tb3_J1151"
        pSQL += ",tb3.J1152 as tb3_J1152"
        pSQL += ",tb3.J1153 as tb3_J1153"
        pSQL += ",tb3.J1161 as tb3_J1161"
        pSQL += ",tb3.J1162 as tb3_J1162"
        pSQL += ",tb3.J1163 as tb3_J1163"
        pSQL += ",tb4.J0921 as tb4_J0921"
        pSQL += ",tb4.J0922 as tb4_J0922"
        pSQL += ",tb4.J0923 as tb4_J0923"
        pSQL += ",tb4.J0931 as tb4_J0931"
        pSQL += ",tb4.J0932 as tb4_J0932"
        pSQL += ",tb4.J0933 as tb4_J0933"
        pSQL += ",tb4.J0941 as tb4_J0941"
        pSQL += ",tb4.J0942 as tb4_J0942"
        pSQL += ",tb4.J0943 as tb4_J0943"
        pSQL += ",tb4.J0951 as tb4_J0951"
        pSQL += ",tb4.J0952 as tb4_J0952"
        pSQL += ",tb4.J0953 as tb4_J0953"
        pSQL += ",tb4.J0961 as tb4_J0961"
        pSQL += ",tb4.J0962 as tb4_J0962"
        pSQL += ",tb4.J0963 as tb4_J0963"
        pSQL += ",tb4.J0971 as tb4_J0971"
        pSQL += ",tb4.J0972 as tb4_J0972"
        pSQL += ",tb4.J0973 as tb4_J0973"
        pSQL += ",tb4.J0981 as tb4_J0981"
        pSQL += ",tb4.J0982 as tb4_J0982"
        pSQL += ",tb4.J0983 as tb4_J0983"
        pSQL += ",tb4.J0991 as tb4_J0991"
        pSQL += ",tb4.J0992 as tb4_J0992"
        pSQL += ",tb4.J0993 as tb4_J0993"
        pSQL += ",tb5.J2091 as tb5_J2091"
        pSQL += ",tb5.J2092 as tb5_J2092"
        pSQL += ",tb5.J2093 as tb5_J2093"
        pSQL += ",tb5.J2101 as tb5_J2101"
        pSQL += ",tb5.J2102 as tb5_J2102"
        pSQL += ",tb5.J2103 as tb5_J2103"
        pSQL += ",tb5.J2111 as tb5_J2111"
        pSQL += ",tb5.J2112 as tb5_J2112"
        pSQL += ",tb5.J2113 as tb5_J2113"
        pSQL += ",tb5.J2121 as tb5_J2121"
        pSQL += ",tb5.J2122 as tb5_J2122"
        pSQL += ",tb5.J2123 as tb5_J2123"
        pSQL += ",tb5.J2131 as tb5_J2131"
        pSQL += ",tb5.J2132 as tb5_J2132"
        pSQL += ",tb5.J2133 as tb5_J2133"
        pSQL += ",tb5.J2141 as tb5_J2141"
        pSQL += ",tb5.J2142 as tb5_J2142"
        pSQL += ",tb5.J2143 as tb5_J2143"
        pSQL += ",tb5.J2151 as tb5_J2151"
        pSQL += ",tb5.J2152 as tb5_J2152"
        pSQL += ",tb5.J2153 as tb5_J2153"
        pSQL += ",tb5.J2161 as tb5_J2161"
        pSQL += ",tb5.J2162 as tb5_J2162"
        pSQL += ",tb5.J2163 as tb5_J2163"
        pSQL += ", hm1.TNM as hm1_TNM"
        pSQL += ", hm1.HNM as hm1_HNM"
        pSQL += ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive and hcd otherwise, padded to three digits by 'FM000'.
        ' For example, 7 becomes '007'.
        pSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        pSQL += ", jm1.印刷F as jm1_印刷F"
        pSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        pSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Computes the era year as the year of STUKI minus the start year of the matching GENGO
        ' row, plus 1. A STUKI four years after the era start gives GENGO name plus "5". If no era
        ' row matches, the || with NULL makes the whole value NULL.
        pSQL += ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        pSQL += ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"

        pSQL += ", gm1.GENGO as gm1_GENGO"
        pSQL += ", gm1.SDATE as gm1_SDATE"
        pSQL += ", gm2.GENGO as gm2_GENGO"
        pSQL += ", gm2.SDATE as gm2_SDATE"
        pSQL += ", gm3.GENGO as gm3_GENGO"
        pSQL += ", gm3.SDATE as gm3_SDATE"

        '当月
        Dim dstuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' dstuki is three months before gﾈﾝｹﾞﾂ when the insurer number is 0, 1–299 or 999, and two
        ' months before it otherwise; for example, 12 goes back three months and 500 goes back
        ' two. It is embedded as a literal column using the default Date-to-String conversion.
        pSQL += ",'" & dstuki & "' as stuki"

        pSQL += " from JISKT22 as tb1"
        pSQL += " inner join JISKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        pSQL += " inner join JISKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        pSQL += " inner join JISKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        pSQL += " inner join JISKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"

        pSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        pSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over every selected column collapses identical rows of 状況F before the join.
        ' Only DIV 'S' rows attach, and several distinct matching rows would still repeat the tb1
        ' row.
        pSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='S'"

        ' These three era joins do not reference tb1. They compare fixed-width yyyyMMdd strings,
        ' which sort in date order. Each era row whose SDATE–EDATE range contains the date joins
        ' to every result row.
        pSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        pSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        pSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & dstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dstuki.ToString("yyyyMMdd") & "'"

        ' Unlike gm1–gm3, these era lookups are per row, using the start and end months stored in
        ' tb1; they feed the WarekiS and WarekiE expressions.
        pSQL += " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        pSQL += " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"

        pSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        pSQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' The 300–887 range always applies. In mode 0 a row appears only if gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ falls in
        ' that range, and a gikbn1 other than 0 or 1 makes both branches false and returns no
        ' rows.
        pSQL += " and  tb1.HCD between 300 and 887 "
        pSQL += " and  (( " & gikbn1.ToString & " = 0 "
        pSQL += " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")"
        pSQL += " or ( " & gikbn1.ToString & "= 1 "
        pSQL += " and   " & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD)" & "  = 1))"
        ' Sorting by HCD puts the report rows in insurer-number order.
        pSQL += " ORDER BY tb1.hcd "
        pSQL += ";"

        Return pSQL

    End Function
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim pMsg As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters, so each message stays
        ' inside the single-quoted literal. The \n between them puts the source name and the error
        ' text on separate alert lines.
        pMsg = pMsg & "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        pMsg = pMsg & "</script>"
        Response.Write(pMsg)

    End Sub
End Class
