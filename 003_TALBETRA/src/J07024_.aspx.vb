' Renders this page's report as a PDF and streams it straight back to the browser. On load the
' page copies the request parameters from session into its fields, builds a SELECT over JISY0923
' with its master and status joins, runs it through an ODBC wrapper, binds the first result table
' to a local RDLC report and renders it. Sql_Select_Set reads the fields Page_Load fills, so it
' must run after they are assigned. Any failure other than the abort that ends the response is
' shown to the user as a JavaScript alert.
Imports Microsoft.reporting
Imports Microsoft.Reporting.WebForms
Imports System.configuration
Imports System.Data.SqlClient
Imports System.Configuration.ConfigurationManager

Public Class J07024印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Every field below is refilled from session on each request, so nothing carries over between
    ''' requests.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer              '（ｸﾞﾛｰﾊﾞﾙ） 都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                 '（ｸﾞﾛｰﾊﾞﾙ） 保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                         '（ｸﾞﾛｰﾊﾞﾙ） 年月
    Dim gﾈﾝﾄﾞ As Date                          '（ｸﾞﾛｰﾊﾞﾙ） 年度
    Dim gdiv As Integer         '（ｸﾞﾛｰﾊﾞﾙ） 
    Dim gmenu As String         '（ｸﾞﾛｰﾊﾞﾙ） 
    ''' <summary>
    ''' In this page's query only gikbn1 is read: 0 selects the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and
    ''' 1 selects every insurer whose master row has SEL = 1.
    ''' </summary>
    Dim gikbn1 As Integer         '（ｸﾞﾛｰﾊﾞﾙ） 1:高齢 2:後期
    Dim gikbn2 As Integer         '（ｸﾞﾛｰﾊﾞﾙ） 1:高齢 2:後期
    Dim gikbn3 As Integer         '（ｸﾞﾛｰﾊﾞﾙ） 1:高齢 2:後期

    Dim gskbn1 As String         '（ｸﾞﾛｰﾊﾞﾙ） 0:総括表 1:問診票
    Dim gskbn2 As String         '（ｸﾞﾛｰﾊﾞﾙ） 0:総括表 1:問診票
    Dim gskbn3 As String         '（ｸﾞﾛｰﾊﾞﾙ） 0:総括表 1:問診票
    Dim gchkkey As String

    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' With no session parameters the user is sent to login in timeout mode;
        ' Response.Redirect(url) ends the response, so the code below does not run.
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

        ' Fixed-width key: four-digit year, then year and month, then prefecture (2 digits),
        ' insurer (3) and div (2); for example prefecture 5, insurer 12 and div 3 give "05", "012"
        ' and "03", 17 characters in all.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim rpath As String
        ' Physical path of the application root with a trailing slash; the .rdlc file name is
        ' appended to it below.
        rpath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        '＜ODBCドライバー＞
        Dim MDB As New OdbcDbIf
        ' The named empty set is replaced by whatever ExecuteSql3 returns.
        Dim RS1 As New DataSet("DataSet1")

        Dim rds As New ReportDataSource()            'Report DataSet

        Dim uSelect_Sql As String
        '****************************************************************************************
        ' レポート出力用ＳＳＱＬ定義
        '****************************************************************************************
        uSelect_Sql = Sql_Select_Set()
        Try
            MDB.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)
            ' Only the first table of the returned DataSet is bound to the report.
            RS1 = MDB.ExecuteSql3(uSelect_Sql, -1)

            'ReportViewerコントロールのReset
            ReportViewer1.Reset()
            ' Reset runs before the path is set, so data sources from an earlier use of the
            ' control are cleared and the Add below leaves exactly one.
            ReportViewer1.LocalReport.ReportPath = rpath & "J07024印.rdlc"           'Report
            'レポート用データの指定
            rds.Name = "DataSet1"    'Reportデータセットの名称を設定
            rds.Value = RS1.Tables(0)
            'ReportDataSourceの追加
            ReportViewer1.LocalReport.DataSources.Add(rds)          'ReportDatasourceをviewer

            Dim warnings As Warning() = Nothing
            Dim streamids As String() = Nothing
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing

            'Export
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing,
                                                                    mimeType, encoding, extension,
                                                                    streamids, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException, so the two lines after it do not run; the
            ' Finally block still runs.
            Response.End()

            RS1.Dispose()
            rds = Nothing

        Catch ex As System.Threading.ThreadAbortException

        Catch ex As Exception
            ' Any other failure, whether connecting, querying or rendering, becomes a browser
            ' alert showing the method name and the exception text.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path, including after Response.End, so the connection is closed after
            ' each request.
            MDB.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one SELECT string whose column aliases (tb1_, hm1_, jm1_, gm1_ and so on) are the
    ''' field names the report binds to; values from the fields are spliced into the text.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sSql As String = ""

        sSql = "select "
        sSql = sSql & " tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.J0011 as tb1_J0011"
        sSql = sSql & ",tb1.J0012 as tb1_J0012"
        sSql = sSql & ",tb1.J0013 as tb1_J0013"
        sSql = sSql & ",tb1.J0015 as tb1_J0015"
        sSql = sSql & ",tb1.J0016 as tb1_J0016"
        sSql = sSql & ",tb1.J0017 as tb1_J0017"
        sSql = sSql & ",tb1.J0018 as tb1_J0018"
        sSql = sSql & ",tb1.J0019 as tb1_J0019"
        sSql = sSql & ",tb1.J0021 as tb1_J0021"
        sSql = sSql & ",tb1.J0022 as tb1_J0022"
        sSql = sSql & ",tb1.J0023 as tb1_J0023"
        sSql = sSql & ",tb1.J0029 as tb1_J0029"
        sSql = sSql & ",tb1.J0025 as tb1_J0025"
        sSql = sSql & ",tb1.J0026 as tb1_J0026"
        sSql = sSql & ",tb1.J0027 as tb1_J0027"
        sSql = sSql & ",tb1.J0028 as tb1_J0028"
        sSql = sSql & ",tb1.J0031 as tb1_J0031"
        sSql = sSql & ",tb1.J0032 as tb1_J0032"
        sSql = sSql & ",tb1.J0033 as tb1_J0033"
        sSql = sSql & ",tb1.J0039 as tb1_J0039"
        sSql = sSql & ",tb1.J0035 as tb1_J0035"
        sSql = sSql & ",tb1.J0036 as tb1_J0036"
        sSql = sSql & ",tb1.J0037 as tb1_J0037"
        sSql = sSql & ",tb1.J0038 as tb1_J0038"
        sSql = sSql & ",tb1.J0041 as tb1_J0041"
        sSql = sSql & ",tb1.J0042 as tb1_J0042"
        sSql = sSql & ",tb1.J0043 as tb1_J0043"
        sSql = sSql & ",tb1.J0049 as tb1_J0049"
        sSql = sSql & ",tb1.J0045 as tb1_J0045"
        sSql = sSql & ",tb1.J0046 as tb1_J0046"
        sSql = sSql & ",tb1.J0047 as tb1_J0047"
        sSql = sSql & ",tb1.J0048 as tb1_J0048"
        sSql = sSql & ",tb1.J0051 as tb1_J0051"
        sSql = sSql & ",tb1.J0052 as tb1_J0052"
        sSql = sSql & ",tb1.J0053 as tb1_J0053"
        sSql = sSql & ",tb1.J0059 as tb1_J0059"
        sSql = sSql & ",tb1.J0055 as tb1_J0055"
        sSql = sSql & ",tb1.J0056 as tb1_J0056"
        sSql = sSql & ",tb1.J0057 as tb1_J0057"
        sSql = sSql & ",tb1.J0058 as tb1_J0058"
        sSql = sSql & ",tb1.J0061 as tb1_J0061"
        sSql = sSql & ",tb1.J0062 as tb1_J0062"
        sSql = sSql & ",tb1.J0071 as tb1_J0071"
        sSql = sSql & ",tb1.J0072 as tb1_J0072"
        sSql = sSql & ",tb1.J0073 as tb1_J0073"
        sSql = sSql & ",tb1.J0075 as tb1_J0075"
        sSql = sSql & ",tb1.J0076 as tb1_J0076"
        sSql = sSql & ",tb1.J0078 as tb1_J0078"
        sSql = sSql & ",tb1.J0079 as tb1_J0079"
        sSql = sSql & ",tb1.J0081 as tb1_J0081"
        sSql = sSql & ",tb1.J0082 as tb1_J0082"
        sSql = sSql & ",tb1.J0083 as tb1_J0083"
        sSql = sSql & ",tb1.J0085 as tb1_J0085"
        sSql = sSql & ",tb1.J0086 as tb1_J0086"
        sSql = sSql & ",tb1.J0088 as tb1_J0088"
        sSql = sSql & ",tb1.J0089 as tb1_J0089"
        sSql = sSql & ",tb1.J0091 as tb1_J0091"
        sSql = sSql & ",tb1.J0092 as tb1_J0092"
        sSql = sSql & ",tb1.J0093 as tb1_J0093"
        sSql = sSql & ",tb1.J0095 as tb1_J0095"
        sSql = sSql & ",tb1.J0096 as tb1_J0096"
        sSql = sSql & ",tb1.J0098 as tb1_J0098"
        sSql = sSql & ",tb1.J0099 as tb1_J0099"
        sSql = sSql & ",tb1.J0101 as tb1_J0101"
        sSql = sSql & ",tb1.J0102 as tb1_J0102"
        sSql = sSql & ",tb1.J0103 as tb1_J0103"
        sSql = sSql & ",tb1.J0105 as tb1_J0105"
        sSql = sSql & ",tb1.J0106 as tb1_J0106"
        sSql = sSql & ",tb1.J0108 as tb1_J0108"
        sSql = sSql & ",tb1.J0109 as tb1_J0109"
        sSql = sSql & ",tb1.J0111 as tb1_J0111"
        sSql = sSql & ",tb1.J0112 as tb1_J0112"
        sSql = sSql & ",tb1.J0113 as tb1_J0113"
        sSql = sSql & ",tb1.J0115 as tb1_J0115"
        sSql = sSql & ",tb1.J0116 as tb1_J0116"
        sSql = sSql & ",tb1.J0118 as tb1_J0118"
        sSql = sSql & ",tb1.J0119 as tb1_J0119"
        sSql = sSql & ",tb1.J0121 as tb1_J0121"
        sSql = sSql & ",tb1.J0122 as tb1_J0122"
        sSql = sSql & ",tb1.J0131 as tb1_J0131"
        sSql = sSql & ",tb1.J0132 as tb1_J0132"
        sSql = sSql & ",tb1.J0133 as tb1_J0133"
        sSql = sSql & ",tb1.J0139 as tb1_J0139"
        sSql = sSql & ",tb1.J0135 as tb1_J0135"
        sSql = sSql & ",tb1.J0136 as tb1_J0136"
        sSql = sSql & ",tb1.J0137 as tb1_J0137"
        sSql = sSql & ",tb1.J0138 as tb1_J0138"
        sSql = sSql & ",tb1.J0141 as tb1_J0141"
        sSql = sSql & ",tb1.J0142 as tb1_J0142"
        sSql = sSql & ",tb1.J0143 as tb1_J0143"
        sSql = sSql & ",tb1.J0149 as tb1_J0149"
        sSql = sSql & ",tb1.J0145 as tb1_J0145"
        sSql = sSql & ",tb1.J0146 as tb1_J0146"
        sSql = sSql & ",tb1.J0147 as tb1_J0147"
        sSql = sSql & ",tb1.J0148 as tb1_J0148"
        sSql = sSql & ",tb1.J0151 as tb1_J0151"
        sSql = sSql & ",tb1.J0152 as tb1_J0152"
        sSql = sSql & ",tb1.J0161 as tb1_J0161"
        sSql = sSql & ",tb1.J0162 as tb1_J0162"
        sSql = sSql & ",tb1.J0163 as tb1_J0163"
        sSql = sSql & ",tb1.J0165 as tb1_J0165"
        sSql = sSql & ",tb1.J0166 as tb1_J0166"
        sSql = sSql & ",tb1.J0167 as tb1_J0167"
        sSql = sSql & ",tb1.J0168 as tb1_J0168"
        sSql = sSql & ",tb1.J0169 as tb1_J0169"
        sSql = sSql & ",tb1.J0171 as tb1_J0171"
        sSql = sSql & ",tb1.J0172 as tb1_J0172"
        sSql = sSql & ",tb1.J0173 as tb1_J0173"
        sSql = sSql & ",tb1.J0175 as tb1_J0175"
        sSql = sSql & ",tb1.J0176 as tb1_J0176"
        sSql = sSql & ",tb1.J0177 as tb1_J0177"
        sSql = sSql & ",tb1.J0178 as tb1_J0178"
        sSql = sSql & ",tb1.J0179 as tb1_J0179"
        sSql = sSql & ",tb1.J0181 as tb1_J0181"
        sSql = sSql & ",tb1.J0182 as tb1_J0182"
        sSql = sSql & ",tb1.J0191 as tb1_J0191"
        sSql = sSql & ",tb1.J0192 as tb1_J0192"
        sSql = sSql & ",tb1.J0193 as tb1_J0193"
        sSql = sSql & ",tb1.J0001 as tb1_J0001"

        sSql = sSql & ", hm1.TNM as hm1_TNM"
        sSql = sSql & ", hm1.HNM as hm1_HNM"
        sSql = sSql & ", tm1.TNM as tm1_TNM"
        ' Three-digit insurer code that prefers oldhcd when it is positive: oldhcd 45 gives "045",
        ' while oldhcd 0 with hcd 7 gives "007"; FM stops to_char adding a leading space.
        sSql = sSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql = sSql & ", jm1.印刷F as jm1_印刷F"
        sSql = sSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql = sSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        sSql = sSql + ", gm1.GENGO as gm1_GENGO"
        sSql = sSql + ", gm1.SDATE as gm1_SDATE"
        sSql = sSql + ", gm2.GENGO as gm2_GENGO"
        sSql = sSql + ", gm2.SDATE as gm2_SDATE"
        sSql = sSql + ", gm3.GENGO as gm3_GENGO"
        sSql = sSql + ", gm3.SDATE as gm3_SDATE"

        Dim wDATE As Date
        ' And binds tighter than Or, so 1 to 299, 0 and 999 step back three months from gﾈﾝｹﾞﾂ and
        ' any other number steps back two; insurer 150 gives three months back, insurer 300 gives
        ' two.
        wDATE = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is inserted as text using the default Date-to-String conversion and comes back
        ' as the constant column stuki on every row.
        sSql = sSql & ",'" & wDATE & "' as stuki"

        sSql = sSql + " from JISY0923 as tb1"

        sSql = sSql + " left join 保険者マスタ as hm1"
        sSql = sSql + " on hm1.TCD = tb1.TCD"
        sSql = sSql + " and  hm1.HCD = tb1.HCD"

        sSql = sSql + " left join 都道府県ﾏｽﾀ as tm1"
        sSql = sSql + " on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column folds identical status rows into one; differing print
        ' or check values for the same key still yield several rows and repeat the tb1 row.
        sSql = sSql + " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1"
        sSql = sSql + " on jm1.NENDO=tb1.NENDO"
        sSql = sSql + " and jm1.TCD=tb1.TCD"
        sSql = sSql + " and jm1.HCD=tb1.HCD"

        ' Only status rows of division J are joined; tb1 rows with no match keep null jm1 columns
        ' because the join is a left join.
        sSql = sSql + " and jm1.DIV='J'"

        ' Each GENGO join picks the row whose SDATE to EDATE range contains a date written as
        ' yyyyMMdd text: gm1 for the fiscal year, gm2 for the month and gm3 for the shifted date
        ' wDATE.
        sSql = sSql + " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql = sSql + " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql = sSql + " left join GENGO as gm3 on gm3.SDATE <= '" & wDATE.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wDATE.ToString("yyyyMMdd") & "'"

        ' When gikbn1 is 0 only the one insurer is returned; when it is 1, every insurer flagged
        ' SEL = 1; any other value returns no rows. In every case HCD is limited to 1 through 299
        ' within the given year and prefecture.
        sSql = sSql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299"

        ' Rows reach the report in ascending insurer-code order.
        sSql = sSql + " order by tb1.hcd"
        sSql = sSql + ";"

        Return sSql
    End Function
    ''' <summary>
    ''' Writes an inline script into the response. JavaScriptStringEncode escapes quotes and line
    ''' breaks so the messages cannot end the alert string early, and the two-character \n becomes a
    ''' newline inside the JavaScript literal.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        Dim sb As String     'スクリプト用

        sb = "<script language=javascript>"
        sb = sb + "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        sb = sb + "</script>"

        Response.Write(sb)

    End Sub

End Class
