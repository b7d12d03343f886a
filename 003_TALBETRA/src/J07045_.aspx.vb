' Produces a PDF report for the parameters saved in the session. Page_Load first copies the
' session's parameter structure into page fields, and Sql_Select_Set reads those fields, so they
' must be set before the SQL is built. The query result goes into an ODBC DataSet, is bound to the
' local RDLC report "J07045印.rdlc", rendered as PDF and written straight to the response. Any
' failure except the request-ending abort is shown to the browser as a JavaScript alert through
' JMsgBox.
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Public Class J07045印
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Page fields hold copies of the session parameters and are filled again on every load; the
    ''' SQL builder reads the date, prefecture, insurer and selection fields from here.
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

    ''' <summary>
    ''' pm is replaced by the session's structure on each load; the initial New only gives it a
    ''' default value.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without session parameters the user is sent to the login page in timeout mode.
        ' Response.Redirect with one argument ends the response, so the code below does not run in
        ' that case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        'Read Param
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
        ' The key is a fixed-width concatenation of 4 + 6 + 2 + 3 + 2 = 17 characters. For
        ' example, prefecture 5 becomes "05", insurer 12 becomes "012" and div 1 becomes "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        '-----------------------------------------------------------------------
        Dim ReportPath As String
        ' This maps the application root, with a trailing slash, to a physical folder, so the
        ' .rdlc file must sit in that root folder.
        ReportPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        '-----------------------------------------------------------------------

        Dim objDbIf As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim DataSource As New ReportDataSource
        Dim strsql As String
        '抽出データＳＥＴ
        strsql = Sql_Select_Set()
        Try
            ' The connection is opened inside the Try so that the Finally block disconnects it on
            ' every path.
            objDbIf.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ds = objDbIf.ExecuteSql3(strsql, -1)
            ' Reset clears any earlier report definition and data sources before the path and the
            ' single data source are set again.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = ReportPath & "J07045印.rdlc"
            ' The data source name must match the dataset name used inside the RDLC. Only the
            ' first table of the result is bound.
            DataSource.Name = "DataSet1"
            DataSource.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(DataSource)
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streams As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' This renders the whole report to PDF bytes with default device settings. The out
            ' parameters receive the MIME type, encoding, extension, stream ids and warnings.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streams, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException. The empty catch
            ' below swallows it so that it is not reported as an error, and Finally still runs.
            Response.End()

            ds.Dispose()
            DataSource = Nothing
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other error is written into the page as an alert, with the method name on the
            ' first line and the exception message on the second.
            JMsgBox("Page_Load", ex.Message)
        Finally
            objDbIf.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' 検索用ＳＱＬを設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String
        ' Only the SQL text is built here; nothing is executed. The result depends on the page
        ' fields that Page_Load set.
        Dim strsql As String = ""
        strsql = "select "
        ' Every column is aliased with its table prefix (tb1_, hm1_, and so on). The report fields
        ' use these names, so renaming an alias means editing the RDLC too.
        strsql = strsql + " tb1.NENDO as tb1_NENDO"
        strsql = strsql + ",tb1.TCD as tb1_TCD"
        strsql = strsql + ",tb1.HCD as tb1_HCD"
        strsql = strsql + ",tb1.J0011 as tb1_J0011"
        strsql = strsql + ",tb1.J0012 as tb1_J0012"
        strsql = strsql + ",tb1.J0013 as tb1_J0013"
        strsql = strsql + ",tb1.J0015 as tb1_J0015"
        strsql = strsql + ",tb1.J0016 as tb1_J0016"
        strsql = strsql + ",tb1.J0017 as tb1_J0017"
        strsql = strsql + ",tb1.J0018 as tb1_J0018"
        strsql = strsql + ",tb1.J0019 as tb1_J0019"
        strsql = strsql + ",tb1.J0021 as tb1_J0021"
        strsql = strsql + ",tb1.J0022 as tb1_J0022"
        strsql = strsql + ",tb1.J0023 as tb1_J0023"
        strsql = strsql + ",tb1.J0029 as tb1_J0029"
        strsql = strsql + ",tb1.J0025 as tb1_J0025"
        strsql = strsql + ",tb1.J0026 as tb1_J0026"
        strsql = strsql + ",tb1.J0027 as tb1_J0027"
        strsql = strsql + ",tb1.J0028 as tb1_J0028"
        strsql = strsql + ",tb1.J0031 as tb1_J0031"
        strsql = strsql + ",tb1.J0032 as tb1_J0032"
        strsql = strsql + ",tb1.J0033 as tb1_J0033"
        strsql = strsql + ",tb1.J0039 as tb1_J0039"
        strsql = strsql + ",tb1.J0035 as tb1_J0035"
        strsql = strsql + ",tb1.J0036 as tb1_J0036"
        strsql = strsql + ",tb1.J0037 as tb1_J0037"
        strsql = strsql + ",tb1.J0038 as tb1_J0038"
        strsql = strsql + ",tb1.J0041 as tb1_J0041"
        strsql = strsql + ",tb1.J0042 as tb1_J0042"
        strsql = strsql + ",tb1.J0043 as tb1_J0043"
        strsql = strsql + ",tb1.J0049 as tb1_J0049"
        strsql = strsql + ",tb1.J0045 as tb1_J0045"
        strsql = strsql + ",tb1.J0046 as tb1_J0046"
        strsql = strsql + ",tb1.J0047 as tb1_J0047"
        strsql = strsql + ",tb1.J0048 as tb1_J0048"
        strsql = strsql + ",tb1.J0051 as tb1_J0051"
        strsql = strsql + ",tb1.J0052 as tb1_J0052"
        strsql = strsql + ",tb1.J0053 as tb1_J0053"
        strsql = strsql + ",tb1.J0059 as tb1_J0059"
        strsql = strsql + ",tb1.J0055 as tb1_J0055"
        strsql = strsql + ",tb1.J0056 as tb1_J0056"
        strsql = strsql + ",tb1.J0057 as tb1_J0057"
        strsql = strsql + ",tb1.J0058 as tb1_J0058"
        strsql = strsql + ",tb1.J0061 as tb1_J0061"
        strsql = strsql + ",tb1.J0062 as tb1_J0062"
        strsql = strsql + ",tb1.J0071 as tb1_J0071"
        strsql = strsql + ",tb1.J0072 as tb1_J0072"
        strsql = strsql + ",tb1.J0073 as tb1_J0073"
        strsql = strsql + ",tb1.J0075 as tb1_J0075"
        strsql = strsql + ",tb1.J0076 as tb1_J0076"
        strsql = strsql + ",tb1.J0078 as tb1_J0078"
        strsql = strsql + ",tb1.J0079 as tb1_J0079"
        strsql = strsql + ",tb1.J0081 as tb1_J0081"
        strsql = strsql + ",tb1.J0082 as tb1_J0082"
        strsql = strsql + ",tb1.J0083 as tb1_J0083"
        strsql = strsql + ",tb1.J0085 as tb1_J0085"
        strsql = strsql + ",tb1.J0086 as tb1_J0086"
        strsql = strsql + ",tb1.J0088 as tb1_J0088"
        strsql = strsql + ",tb1.J0089 as tb1_J0089"
        strsql = strsql + ",tb1.J0091 as tb1_J0091"
        strsql = strsql + ",tb1.J0092 as tb1_J0092"
        strsql = strsql + ",tb1.J0093 as tb1_J0093"
        strsql = strsql + ",tb1.J0095 as tb1_J0095"
        strsql = strsql + ",tb1.J0096 as tb1_J0096"
        strsql = strsql + ",tb1.J0098 as tb1_J0098"
        strsql = strsql + ",tb1.J0099 as tb1_J0099"
        strsql = strsql + ",tb1.J0101 as tb1_J0101"
        strsql = strsql + ",tb1.J0102 as tb1_J0102"
        strsql = strsql + ",tb1.J0103 as tb1_J0103"
        strsql = strsql + ",tb1.J0105 as tb1_J0105"
        strsql = strsql + ",tb1.J0106 as tb1_J0106"
        strsql = strsql + ",tb1.J0108 as tb1_J0108"
        strsql = strsql + ",tb1.J0109 as tb1_J0109"
        strsql = strsql + ",tb1.J0111 as tb1_J0111"
        strsql = strsql + ",tb1.J0112 as tb1_J0112"
        strsql = strsql + ",tb1.J0113 as tb1_J0113"
        strsql = strsql + ",tb1.J0115 as tb1_J0115"
        strsql = strsql + ",tb1.J0116 as tb1_J0116"
        strsql = strsql + ",tb1.J0118 as tb1_J0118"
        strsql = strsql + ",tb1.J0119 as tb1_J0119"
        strsql = strsql + ",tb1.J0121 as tb1_J0121"
        strsql = strsql + ",tb1.J0122 as tb1_J0122"
        strsql = strsql + ",tb1.J0131 as tb1_J0131"
        strsql = strsql + ",tb1.J0132 as tb1_J0132"
        strsql = strsql + ",tb1.J0133 as tb1_J0133"
        strsql = strsql + ",tb1.J0139 as tb1_J0139"
        strsql = strsql + ",tb1.J0135 as tb1_J0135"
        strsql = strsql + ",tb1.J0136 as tb1_J0136"
        strsql = strsql + ",tb1.J0137 as tb1_J0137"
        strsql = strsql + ",tb1.J0138 as tb1_J0138"
        strsql = strsql + ",tb1.J0141 as tb1_J0141"
        strsql = strsql + ",tb1.J0142 as tb1_J0142"
        strsql = strsql + ",tb1.J0143 as tb1_J0143"
        strsql = strsql + ",tb1.J0149 as tb1_J0149"
        strsql = strsql + ",tb1.J0145 as tb1_J0145"
        strsql = strsql + ",tb1.J0146 as tb1_J0146"
        strsql = strsql + ",tb1.J0147 as tb1_J0147"
        strsql = strsql + ",tb1.J0148 as tb1_J0148"
        strsql = strsql + ",tb1.J0151 as tb1_J0151"
        strsql = strsql + ",tb1.J0152 as tb1_J0152"
        strsql = strsql + ",tb1.J0161 as tb1_J0161"
        strsql = strsql + ",tb1.J0162 as tb1_J0162"
        strsql = strsql + ",tb1.J0163 as tb1_J0163"
        strsql = strsql + ",tb1.J0165 as tb1_J0165"
        strsql = strsql + ",tb1.J0166 as tb1_J0166"
        strsql = strsql + ",tb1.J0167 as tb1_J0167"
        strsql = strsql + ",tb1.J0168 as tb1_J0168"
        strsql = strsql + ",tb1.J0169 as tb1_J0169"
        strsql = strsql + ",tb1.J0171 as tb1_J0171"
        strsql = strsql + ",tb1.J0172 as tb1_J0172"
        strsql = strsql + ",tb1.J0173 as tb1_J0173"
        strsql = strsql + ",tb1.J0175 as tb1_J0175"
        strsql = strsql + ",tb1.J0176 as tb1_J0176"
        strsql = strsql + ",tb1.J0177 as tb1_J0177"
        strsql = strsql + ",tb1.J0178 as tb1_J0178"
        strsql = strsql + ",tb1.J0179 as tb1_J0179"
        strsql = strsql + ",tb1.J0181 as tb1_J0181"
        strsql = strsql + ",tb1.J0182 as tb1_J0182"
        strsql = strsql + ",tb1.J0191 as tb1_J0191"
        strsql = strsql + ",tb1.J0192 as tb1_J0192"
        strsql = strsql + ",tb1.J0193 as tb1_J0193"
        strsql = strsql + ",tb1.J0001 as tb1_J0001"

        strsql = strsql + ", hm1.TNM as hm1_TNM"
        strsql = strsql + ", hm1.HNM as hm1_HNM"
        strsql = strsql + ", tm1.TNM as tm1_TNM"
        ' A nonzero old insurer code takes priority over the current one, and either is formatted
        ' to three digits with no padding space. For example, oldhcd 0 with hcd 7 gives "007",
        ' while oldhcd 45 gives "045".
        strsql = strsql + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql = strsql + ", jm1.印刷F as jm1_印刷F"
        strsql = strsql + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is sent as HH24:MI:SS text, so the report receives a string rather than a time
        ' value.
        strsql = strsql + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Each GENGO alias supplies the era row for a different date: gm1 for the fiscal year, gm2
        ' for the year-month and gm3 for the statistics month.
        strsql = strsql + ", gm1.GENGO as gm1_GENGO"
        strsql = strsql + ", gm1.SDATE as gm1_SDATE"
        strsql = strsql + ", gm2.GENGO as gm2_GENGO"
        strsql = strsql + ", gm2.SDATE as gm2_SDATE"
        strsql = strsql + ", gm3.GENGO as gm3_GENGO"
        strsql = strsql + ", gm3.SDATE as gm3_SDATE"
        ' In VB, And binds tighter than Or, so the test reads (1–299) Or 0 Or 999. Those insurer
        ' numbers look three months back and all others two. For example, month 5 gives month 2
        ' for insurer 100 and month 3 for insurer 300.
        Dim 統計月 As Date
        統計月 = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date is concatenated with +, so VB's string conversion formats it by the current
        ' culture, unlike the fixed yyyyMMdd text used in the joins below.
        strsql = strsql + ",'" + 統計月 + "' as stuki"

        ' JISY0824 drives the result: every row it yields appears once per matching joined row,
        ' and joined columns are null when there is no match.
        strsql = strsql + " from JISY0824 as tb1"
        strsql = strsql + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql = strsql + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' GROUP BY collapses only rows that are identical in all listed columns. Status rows that
        ' differ in the flag or check time still each join and repeat the tb1 row. Only rows with
        ' DIV 'J' attach.
        strsql = strsql + " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The era is found by comparing yyyyMMdd text against SDATE and EDATE. If no range covers
        ' the date, the era columns come back null.
        strsql = strsql + " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql = strsql + " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strsql = strsql + " left join GENGO as gm3 on gm3.SDATE <= '" & 統計月.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & 統計月.ToString("yyyyMMdd") & "'"
        ' When gikbn1 is 0, only the given insurer is selected. When it is 1, every insurer whose
        ' master SEL is 1 is selected. Any other value matches nothing. Both branches are also
        ' limited to HCD 1–299, so insurer 0 or 999 with gikbn1 0 returns no rows. The NENDO
        ' literal uses VB's culture-dependent Date-to-string conversion.
        strsql = strsql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299"
        ' Sorting by HCD lists insurers in ascending code order.
        strsql = strsql + " order by tb1.hcd"
        strsql = strsql + ";"

        Return strsql
    End Function

    ''' <summary>
    ''' メッセージボックス表示
    ''' </summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' The script is appended to the response output, so it only takes effect when the page
        ' body is still being sent as HTML.
        Dim strSc As String
        strSc = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters so that both messages fit
        ' inside the single-quoted alert literal. The literal \n becomes a line break in the
        ' alert.
        strSc = strSc + "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        strSc = strSc + "</script>"
        Response.Write(strSc)
    End Sub
End Class
