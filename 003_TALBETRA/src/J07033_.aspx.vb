' Produces a PDF report for one prefecture and fiscal year and streams it straight to the browser.
' Page_Load copies the search values from the session parameter structure into page fields. It
' then calls Sql_Select_Set, which reads those fields to build the SELECT on JISY0932 and its
' master tables, so the copy has to happen first. The query runs over ODBC, and the first result
' table is bound as DataSet1 to J07033印.rdlc. The report is rendered to PDF and written to the
' response. Any error other than the one raised by ending the response is shown through JMsgBox as
' a browser alert.
Imports Microsoft.Reporting.WebForms

Public Class J07033印
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

    Dim guserid As String

    '' 検索 & 表示で利用される
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Month date. It is compared against the GENGO ranges as yyyyMMdd and is the base that
    ''' Sql_Select_Set moves back two or three months for the stuki column.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Year date. Its default string form is used in the NENDO filter, and yyyyMMdd picks the gm1
    ''' GENGO row.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String

    ''' <summary>
    ''' Chooses the insurer filter in Sql_Select_Set: 0 keeps only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every
    ''' insurer whose 保険者マスタ SEL is 1.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer

    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String
    ''' <summary>
    ''' Declared with upper bound 8, so it holds nine elements, indexed 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the structure held in Session("Param").
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'システムからのパラメータの引き出し
        If Session("Param") Is Nothing Then
            ' A missing session value means the session has expired. Redirect(url) also ends the
            ' response, so the field copying below never runs with an empty structure.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            ' CType unboxes the stored structure. It throws InvalidCastException if the session
            ' holds any other type.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid


        'パラメータから必要な部分を取得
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

        ' Fixed-width key made of year, year+month, prefecture (2 digits), insurer (3 digits) and
        ' div (2 digits). For example, year 2023, month 2023-06, prefecture 5, insurer 12 and div
        ' 3 give "20232023060501203". Values wider than the format are not truncated.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") _
                & gﾈﾝｹﾞﾂ.ToString("yyyyMM") _
                & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") _
                & gdiv.ToString("d2")

        ''レポートパス取得
        Dim path As String
        ' The trailing slash makes the result a folder path, so the .rdlc file name can be
        ' appended directly.
        path = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ''rdcl作成（VS2013の場合）
        Dim odbc0 As New OdbcDbIf
        Dim ds0 As New DataSet("DataSet1")
        Dim report_ds As New ReportDataSource

        Dim MySql As String

        MySql = Sql_Select_Set()
        Try
            ' Connecting inside the Try means the Finally block disconnects whether the query, the
            ' render or the response fails.
            odbc0.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Only Tables(0) of the returned DataSet reaches the report.
            ds0 = odbc0.ExecuteSql3(MySql, -1)

            ' Reset clears any earlier report definition and data sources before the path is set,
            ' so the data source added below is the only one.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = path & "J07033印.rdlc"

            '''データソースを、レポートビューへ設定
            report_ds.Name = "DataSet1"
            report_ds.Value = ds0.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(report_ds)

            '' ＰＤＦでエクスポート
            Dim bytes As Byte()
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Passing Nothing as device info renders with the PDF defaults. The output parameters
            ' are filled by Render but not used afterwards.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)

            '' 表示
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            ' Response.End stops the request by raising ThreadAbortException. The dedicated Catch
            ' below absorbs it, and Finally still runs.
            Response.End()

            ds0.Dispose()
            report_ds = Nothing

        Catch taex As Threading.ThreadAbortException
            ' Do Nothing due to Response.End

        Catch ex As Exception
            ' Reports every other failure as a script alert written into the response, with the
            ' method name as the first line.
            JMsgBox("Page_Load", ex.Message)
            Exit Try
        Finally
            ' Runs after a normal end, a ThreadAbortException or any other exception, so the ODBC
            ' connection is released each time.
            odbc0.Disconnect()
        End Try
    End Sub

    ''--------------------------------------------------------------------
    ''   menu() のSelect文 生成
    ''--------------------------------------------------------------------
    Private Function Sql_Select_Set() As String

        Dim rtn_Sql As String = ""

        ' Every column is aliased with its table prefix, such as tb1_ or hm1_, so that fields from
        ' the joined tables stay distinct in the report dataset. hm1_hcd shows oldhcd when it is
        ' positive and hcd otherwise, as three zero-padded digits.
        rtn_Sql = "select " _
                & " tb1.NENDO as tb1_NENDO" _
                & ",tb1.TCD as tb1_TCD" _
                & ",tb1.HCD as tb1_HCD" _
                & ",tb1.J0011 as tb1_J0011" _
                & ",tb1.J0012 as tb1_J0012" _
                & ",tb1.J0013 as tb1_J0013" _
                & ",tb1.J0015 as tb1_J0015" _
                & ",tb1.J0016 as tb1_J0016" _
                & ",tb1.J0017 as tb1_J0017" _
                & ",tb1.J0018 as tb1_J0018" _
                & ",tb1.J0019 as tb1_J0019" _
                & ",tb1.J0021 as tb1_J0021" _
                & ",tb1.J0022 as tb1_J0022" _
                & ",tb1.J0023 as tb1_J0023" _
                & ",tb1.J0029 as tb1_J0029" _
                & ",tb1.J0025 as tb1_J0025" _
                & ",tb1.J0026 as tb1_J0026" _
                & ",tb1.J0027 as tb1_J0027" _
                & ",tb1.J0028 as tb1_J0028" _
                & ",tb1.J0031 as tb1_J0031" _
                & ",tb1.J0032 as tb1_J0032" _
                & ",tb1.J0033 as tb1_J0033" _
                & ",tb1.J0039 as tb1_J0039" _
                & ",tb1.J0035 as tb1_J0035" _
                & ",tb1.J0036 as tb1_J0036" _
                & ",tb1.J0037 as tb1_J0037" _
                & ",tb1.J0038 as tb1_J0038" _
                & ",tb1.J0041 as tb1_J0041" _
                & ",tb1.J0042 as tb1_J0042" _
                & ",tb1.J0043 as tb1_J0043" _
                & ",tb1.J0049 as tb1_J0049" _
                & ",tb1.J0045 as tb1_J0045" _
                & ",tb1.J0046 as tb1_J0046" _
                & ",tb1.J0047 as tb1_J0047" _
                & ",tb1.J0048 as tb1_J0048" _
                & ",tb1.J0051 as tb1_J0051" _
                & ",tb1.J0052 as tb1_J0052" _
                & ",tb1.J0053 as tb1_J0053" _
                & ",tb1.J0059 as tb1_J0059" _
                & ",tb1.J0055 as tb1_J0055" _
                & ",tb1.J0056 as tb1_J0056" _
                & ",tb1.J0057 as tb1_J0057" _
                & ",tb1.J0058 as tb1_J0058" _
                & ",tb1.J0061 as tb1_J0061" _
                & ",tb1.J0062 as tb1_J0062" _
                & ",tb1.J0071 as tb1_J0071" _
                & ",tb1.J0072 as tb1_J0072" _
                & ",tb1.J0073 as tb1_J0073" _
                & ",tb1.J0075 as tb1_J0075" _
                & ",tb1.J0076 as tb1_J0076" _
                & ",tb1.J0078 as tb1_J0078" _
                & ",tb1.J0079 as tb1_J0079" _
                & ",tb1.J0081 as tb1_J0081" _
                & ",tb1.J0082 as tb1_J0082" _
                & ",tb1.J0083 as tb1_J0083" _
                & ",tb1.J0085 as tb1_J0085" _
                & ",tb1.J0086 as tb1_J0086" _
                & ",tb1.J0088 as tb1_J0088" _
                & ",tb1.J0089 as tb1_J0089" _
                & ",tb1.J0091 as tb1_J0091" _
                & ",tb1.J0092 as tb1_J0092" _
                & ",tb1.J0093 as tb1_J0093" _
                & ",tb1.J0095 as tb1_J0095" _
                & ",tb1.J0096 as tb1_J0096" _
                & ",tb1.J0098 as tb1_J0098" _
                & ",tb1.J0099 as tb1_J0099" _
                & ",tb1.J0101 as tb1_J0101" _
                & ",tb1.J0102 as tb1_J0102" _
                & ",tb1.J0103 as tb1_J0103" _
                & ",tb1.J0105 as tb1_J0105" _
                & ",tb1.J0106 as tb1_J0106" _
                & ",tb1.J0108 as tb1_J0108" _
                & ",tb1.J0109 as tb1_J0109" _
                & ",tb1.J0111 as tb1_J0111" _
                & ",tb1.J0112 as tb1_J0112" _
                & ",tb1.J0113 as tb1_J0113" _
                & ",tb1.J0115 as tb1_J0115" _
                & ",tb1.J0116 as tb1_J0116" _
                & ",tb1.J0118 as tb1_J0118" _
                & ",tb1.J0119 as tb1_J0119" _
                & ",tb1.J0121 as tb1_J0121" _
                & ",tb1.J0122 as tb1_J0122" _
                & ",tb1.J0131 as tb1_J0131" _
                & ",tb1.J0132 as tb1_J0132" _
                & ",tb1.J0133 as tb1_J0133" _
                & ",tb1.J0139 as tb1_J0139" _
                & ",tb1.J0135 as tb1_J0135" _
                & ",tb1.J0136 as tb1_J0136" _
                & ",tb1.J0137 as tb1_J0137" _
                & ",tb1.J0138 as tb1_J0138" _
                & ",tb1.J0141 as tb1_J0141" _
                & ",tb1.J0142 as tb1_J0142" _
                & ",tb1.J0143 as tb1_J0143" _
                & ",tb1.J0149 as tb1_J0149" _
                & ",tb1.J0145 as tb1_J0145" _
                & ",tb1.J0146 as tb1_J0146" _
                & ",tb1.J0147 as tb1_J0147" _
                & ",tb1.J0148 as tb1_J0148" _
                & ",tb1.J0151 as tb1_J0151" _
                & ",tb1.J0152 as tb1_J0152" _
                & ",tb1.J0161 as tb1_J0161" _
                & ",tb1.J0162 as tb1_J0162" _
                & ",tb1.J0163 as tb1_J0163" _
                & ",tb1.J0165 as tb1_J0165" _
                & ",tb1.J0166 as tb1_J0166" _
                & ",tb1.J0167 as tb1_J0167" _
                & ",tb1.J0168 as tb1_J0168" _
                & ",tb1.J0169 as tb1_J0169" _
                & ",tb1.J0171 as tb1_J0171" _
                & ",tb1.J0172 as tb1_J0172" _
                & ",tb1.J0173 as tb1_J0173" _
                & ",tb1.J0175 as tb1_J0175" _
                & ",tb1.J0176 as tb1_J0176" _
                & ",tb1.J0177 as tb1_J0177" _
                & ",tb1.J0178 as tb1_J0178" _
                & ",tb1.J0179 as tb1_J0179" _
                & ",tb1.J0181 as tb1_J0181" _
                & ",tb1.J0182 as tb1_J0182" _
                & ",tb1.J0191 as tb1_J0191" _
                & ",tb1.J0192 as tb1_J0192" _
                & ",tb1.J0193 as tb1_J0193" _
                & ",tb1.J0001 as tb1_J0001" _
                & ", hm1.TNM as hm1_TNM" _
                & ", hm1.HNM as hm1_HNM" _
                & ", tm1.TNM as tm1_TNM" _
                & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" _
                & ", jm1.印刷F as jm1_印刷F" _
                & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付" _
                & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間" _
                & ", gm1.GENGO as gm1_GENGO" _
                & ", gm1.SDATE as gm1_SDATE" _
                & ", gm2.GENGO as gm2_GENGO" _
                & ", gm2.SDATE as gm2_SDATE" _
                & ", gm3.GENGO as gm3_GENGO" _
                & ", gm3.SDATE as gm3_SDATE"
        '③
        Dim w_wareki3_stuki1 As DateTime
        ' Insurer numbers 0, 1 to 299 and 999 step back three months, and all others step back
        ' two. For example, with a month date of 2023-06-01, insurer 12 gives 2023-03-01 and
        ' insurer 300 gives 2023-04-01. IIf evaluates both DateAdd calls before choosing one.
        w_wareki3_stuki1 = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date becomes a constant column through the default Date-to-String conversion, so its
        ' text follows the server's current culture.
        rtn_Sql = rtn_Sql _
                & ",'" & w_wareki3_stuki1 & "' as stuki"

        ' The left joins keep every JISY0932 row even when a master row is missing. The jm1
        ' subquery groups 状況F on all of its selected columns, which collapses identical rows, and
        ' only rows with DIV 'J' are joined. Each GENGO join picks rows whose SDATE to EDATE range
        ' contains the given date, compared as yyyyMMdd strings.
        rtn_Sql = rtn_Sql _
                & " from JISY0932 as tb1" _
                & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD" _
                & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD" _
                & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'" _
                & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" _
                & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" _
                & " left join GENGO as gm3 on gm3.SDATE <= '" & w_wareki3_stuki1.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & w_wareki3_stuki1.ToString("yyyyMMdd") & "'"
        ' The insurer condition relies on gikbn1 being inlined as a constant. With 0 only tb1.HCD
        ' equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches, with 1 the SEL flag decides, and any other value matches
        ' nothing. The scalar subquery must return at most one 保険者マスタ row per TCD and HCD. The
        ' final range limits output to insurers 1 to 299 in either mode.
        rtn_Sql = rtn_Sql _
                & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) " _
                & "or ( (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD" _
                & "  and  HCD = tb1.HCD) " _
                & " = 1" _
                & "  and   " & gikbn1.ToString & "= 1))" _
                & "  and  tb1.HCD between 001 and 299"
        ' Sorting by insurer number fixes the row order the report receives.
        rtn_Sql = rtn_Sql _
                & " order by tb1.hcd"
        rtn_Sql = rtn_Sql _
                & ";"
        Return rtn_Sql

    End Function

    ''' <summary>
    ''' Writes an alert script straight into the response output. JavaScriptStringEncode escapes
    ''' quotes and line breaks so neither message can end the string literal early. The "\n" puts
    ''' the two messages on separate lines of the alert.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim sStartupScript As String

        sStartupScript = "<script language=javascript>"
        sStartupScript = sStartupScript & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        sStartupScript = sStartupScript & "<" & "/script>"
        Response.Write(sStartupScript)

    End Sub


End Class
