' Renders a PDF report for the session's year and TCD from the JISY0822公 rows with HCD 999, joined
' with insurer, prefecture and era master data. Page_Load copies the session Param structure into
' fields and builds the query with Sql_Select_Set. It binds the first result table to
' J07025公印.rdlc as DataSet1 and writes the rendered bytes as the entire response. Errors are sent
' back as an alert script through JMsgBox, and the connection is closed in every outcome. A
' missing session sends the user to the login page before any query runs.
Partial Public Class J07025公印
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

    ''' <summary>
    ''' These fields are refilled from Session("Param") on every load, since page instances do not
    ''' survive between requests.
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
        ' Response.Redirect ends the request, so the code after this point only runs when the
        ' structure exists.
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
        ' The key joins the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, TCD as two digits, HCD as
        ' three and gdiv as two. For TCD 7, HCD 5 and gdiv 1 the tail is 0700501, giving 17
        ' characters in all.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The application root is mapped to a physical folder, so the .rdlc file is loaded from
        ' beside the pages.
        Dim rdlcFilePath As String = System.Web.HttpContext.Current.Server.MapPath((Request.ApplicationPath & "/"))

        Dim db_J070 = New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim strSQL As String

        strSQL = Sql_Select_Set()
        Try

            db_J070.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only the first table of the returned DataSet is bound, so the query's rows must
            ' arrive there.
            ds = db_J070.ExecuteSql3(strSQL, -1)
            ' Reset clears any earlier definition and data sources before the path and the single
            ' source are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = rdlcFilePath & "J07025公印.rdlc"
            ' This name must equal the dataset name used inside the .rdlc, or the report receives
            ' no data.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' The report is rendered on the server to PDF bytes, which replace the page output.
            ' Response.End then stops the request by raising ThreadAbortException.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF")
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            Response.End()
            ds.Dispose()
            rds = Nothing
        Catch ThreadAbortEx As Threading.ThreadAbortException
        Catch ex As Exception
            ' The ThreadAbortException from Response.End is swallowed above, so a successful
            ' render is never reported here. Any other error is written into the response as an
            ' alert.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Finally also runs after the thread abort from Response.End, so the connection is
            ' released after a normal render too.
            db_J070.Disconnect()
        End Try
    End Sub
    ''' <summary>
    ''' Builds one SELECT over JISY0822公 with every selected column aliased with the tb1_ prefix. It
    ''' adds literal era-label and Stuki columns, names from the insurer and prefecture masters, and
    ''' three GENGO rows.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""
        Sql_Select_Set = "select "
        Sql_Select_Set &= " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set &= ",tb1.TCD as tb1_TCD"
        Sql_Select_Set &= ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set &= ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set &= ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set &= ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set &= ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set &= ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set &= ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set &= ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set &= ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set &= ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set &= ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set &= ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set &= ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set &= ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set &= ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set &= ",tb1.J0029 as tb1_J0029"
        Sql_Select_Set &= ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set &= ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set &= ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set &= ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set &= ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set &= ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set &= ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set &= ",tb1.J0039 as tb1_J0039"
        Sql_Select_Set &= ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set &= ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set &= ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set &= ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set &= ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set &= ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set &= ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set &= ",tb1.J0049 as tb1_J0049"
        Sql_Select_Set &= ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set &= ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set &= ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set &= ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set &= ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set &= ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set &= ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set &= ",tb1.J0059 as tb1_J0059"
        Sql_Select_Set &= ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set &= ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set &= ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set &= ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set &= ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set &= ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set &= ",tb1.J0076 as tb1_J0076"
        Sql_Select_Set &= ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set &= ",tb1.J0079 as tb1_J0079"
        Sql_Select_Set &= ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set &= ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set &= ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set &= ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set &= ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set &= ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set &= ",tb1.J0089 as tb1_J0089"
        Sql_Select_Set &= ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set &= ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set &= ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set &= ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set &= ",tb1.J0096 as tb1_J0096"
        Sql_Select_Set &= ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set &= ",tb1.J0099 as tb1_J0099"
        Sql_Select_Set &= ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set &= ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set &= ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set &= ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set &= ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set &= ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set &= ",tb1.J0109 as tb1_J0109"
        Sql_Select_Set &= ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set &= ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set &= ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set &= ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set &= ",tb1.J0116 as tb1_J0116"
        Sql_Select_Set &= ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set &= ",tb1.J0119 as tb1_J0119"
        Sql_Select_Set &= ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set &= ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set &= ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set &= ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set &= ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set &= ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set &= ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set &= ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set &= ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set &= ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set &= ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set &= ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set &= ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set &= ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set &= ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set &= ",tb1.J0147 as tb1_J0147"
        Sql_Select_Set &= ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set &= ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set &= ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set &= ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set &= ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set &= ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set &= ",tb1.J0163 as tb1_J0163"
        Sql_Select_Set &= ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set &= ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set &= ",tb1.J0167 as tb1_J0167"
        Sql_Select_Set &= ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set &= ",tb1.J0169 as tb1_J0169"
        Sql_Select_Set &= ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set &= ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set &= ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set &= ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set &= ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set &= ",tb1.J0177 as tb1_J0177"
        Sql_Select_Set &= ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set &= ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set &= ",tb1.J0181 as tb1_J0181"
        Sql_Select_Set &= ",tb1.J0182 as tb1_J0182"
        Sql_Select_Set &= ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set &= ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set &= ",tb1.J0193 as tb1_J0193"
        Sql_Select_Set &= ",tb1.J0001 as tb1_J0001"

        ' Eleven literal columns come from cm.GetWareki with spaces removed, each embedded as a
        ' quoted string. Wareki uses gﾈﾝﾄﾞ, Wareki1 to Wareki5 use one to five years later, and
        ' Wareki01 to Wareki05 use one to five years earlier.
        Sql_Select_Set &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        Sql_Select_Set &= ", hm1.TNM as hm1_TNM"
        Sql_Select_Set &= ", hm1.HNM as hm1_HNM"
        Sql_Select_Set &= ", tm1.TNM as tm1_TNM"
        ' The code is oldhcd when it is above 0, otherwise hcd, zero-padded to three digits. Hcd 5
        ' with oldhcd 0 gives 005, and oldhcd 12 gives 012. A null oldhcd fails the test and falls
        ' back to hcd.
        Sql_Select_Set &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE to EDATE range covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' Stuki respectively.
        Sql_Select_Set &= ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set &= ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set &= ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set &= ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set &= ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set &= ", gm3.SDATE as gm3_SDATE"
        ' In VB, And binds tighter than Or, so the test reads: HCD from 1 to 299, or 0, or 999.
        ' Those codes take gﾈﾝｹﾞﾂ minus three months and all others minus two. A June gﾈﾝｹﾞﾂ gives
        ' March for HCD 150 and April for HCD 300. The session HCD is tested here, not the 999 of
        ' the selected rows.
        Dim Stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Stuki is embedded here with the default Date-to-string conversion, whereas the GENGO
        ' join below formats it as yyyyMMdd.
        Sql_Select_Set &= ",'" & Stuki & "' as stuki"


        Sql_Select_Set &= " from JISY0822公 as tb1"
        ' Left joins keep the tb1 row when a master or GENGO row is missing, and the joined
        ' columns then come back null.
        Sql_Select_Set &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql_Select_Set &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The dates are compared as yyyyMMdd text, which sorts in the same order as the dates
        ' themselves.
        Sql_Select_Set &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set &= " left join GENGO as gm3 on gm3.SDATE <= '" & Stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & Stuki.ToString("yyyyMMdd") & "'"
        ' Only TCD comes from the session's codes. HCD is fixed at 999 whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' holds, and NENDO is compared with the default string form of gﾈﾝﾄﾞ.
        Sql_Select_Set &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                               "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                               " and  tb1.HCD = 999"
        Sql_Select_Set &= " ORDER BY tb1.hcd "

        Sql_Select_Set &= ";"
    End Function
    ''' <summary>
    ''' Unlike the entry page, the script is written directly into the response where it is called,
    ''' with the message text JavaScript-encoded.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim cMsg1 As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks in both texts. The
        ' literal \n in the VB string becomes a line break inside the alert.
        cMsg1 &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        cMsg1 &= "</script>"
        ' The script lands in the output at the moment of the call, which from Page_Load comes
        ' ahead of the rendered page markup.
        Response.Write(cMsg1)
    End Sub
End Class
