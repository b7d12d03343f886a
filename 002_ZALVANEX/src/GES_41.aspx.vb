' Produces a PDF report for the current session. Page_Load copies the selection held in
' Session("Param") into page fields, and Sql_Select_Set turns those fields into one SELECT over
' GETUE0 joined to master, status and GENGO tables. The resulting table is bound to the local
' report GES印41.rdlc and streamed to the browser as PDF. Sql_Select_Set reads the fields, so it
' must run after they are copied. A missing session redirects to the login page, other failures
' become a JMsgBox alert instead of the PDF, and the connection is released in Finally.
Imports System.Data.Odbc
Imports ZALVANEX.ClsCommon
Imports Microsoft.Reporting.WebForms

Public Class GES印41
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

    Dim pm As Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect with only a URL ends the response by throwing ThreadAbortException, so
        ' nothing below runs when Session("Param") is missing; that throw happens outside the Try,
        ' so the empty catch further down never sees it.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), Param_Struct)
        End If

        ' The selection is re-read on every request; these fields live only for this page instance
        ' and are what Sql_Select_Set inlines into the SQL.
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
        ' The key is the year of gﾈﾝﾄﾞ (4 chars), yyyyMM of gﾈﾝｹﾞﾂ (6), then gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv zero-padded to at least 2, 3 and 2 digits; e.g. 2020, 2020-05, 13,
        ' 1, 2 gives 20202020051300102.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical folder of the application root; the .rdlc file named below is expected directly
        ' inside it.
        Dim physicalPath = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim cn As New OdbcDbIf
        Dim ds As New System.Data.DataSet("DataSet1")
        Dim rd As New ReportDataSource

        Dim sql As String

        sql = Sql_Select_Set()

        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1)

            ' ExecuteSql3 returns a DataSet, and only its first table is handed to the report.
            ds = cn.ExecuteSql3(sql, -1)

            ' Reset clears any report definition and data sources left from an earlier load, so
            ' after the Add below exactly one source is registered.
            ReportViewer1.Reset()

            ReportViewer1.LocalReport.ReportPath = physicalPath & "GES印41.rdlc"
            ' The ReportDataSource name has to match the dataset name declared inside GES印41.rdlc;
            ' otherwise the report's dataset gets no data and rendering fails.
            rd.Name = "DataSet1"
            rd.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)

            ' Rendering with only the format name and null device info lets the report's own page
            ' settings apply; the whole PDF is built in memory before anything is written.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by throwing ThreadAbortException; the empty catch
            ' that follows absorbs it so a normal finish is not reported as an error, and Finally
            ' still runs.
            Response.End()

            ds.Dispose()
            rd = Nothing

        Catch ex As System.Threading.ThreadAbortException

        Catch ex As Exception
            ' Any other failure, such as connecting, querying, a missing .rdlc or rendering, is
            ' shown as a browser alert written into the response, and no PDF is sent.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' Runs on success, on the absorbed abort and on errors alike, so the connection opened
            ' in the Try is always released.
            cn.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the whole query as one string with the selection values inlined as literals. Each tb1
    ''' column gets a tb1_ prefix and each joined column its alias prefix (hm1_, tm1_, jm1_, gm1_,
    ''' gm2_), and these aliases become the column names of the DataTable the report receives.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strsql As String = ""
        strsql = "select "
        strsql = strsql + " tb1.TUKI as tb1_TUKI"
        strsql = strsql + ",tb1.NENDO as tb1_NENDO"
        strsql = strsql + ",tb1.G0E162 as tb1_G0E162"
        strsql = strsql + ",tb1.G0E165 as tb1_G0E165"
        strsql = strsql + ",tb1.G0E004 as tb1_G0E004"
        strsql = strsql + ",tb1.G0E008 as tb1_G0E008"
        strsql = strsql + ",tb1.G0E012 as tb1_G0E012"
        strsql = strsql + ",tb1.G0E016 as tb1_G0E016"
        strsql = strsql + ",tb1.G0E020 as tb1_G0E020"
        strsql = strsql + ",tb1.TCD as tb1_TCD"
        strsql = strsql + ",tb1.HCD as tb1_HCD"
        strsql = strsql + ",tb1.G0E027 as tb1_G0E027"
        strsql = strsql + ",tb1.G0E028 as tb1_G0E028"
        strsql = strsql + ",tb1.G0E029 as tb1_G0E029"
        strsql = strsql + ",tb1.G0E030 as tb1_G0E030"
        strsql = strsql + ",tb1.G0E040 as tb1_G0E040"
        strsql = strsql + ",tb1.G0E041 as tb1_G0E041"
        strsql = strsql + ",tb1.G0E042 as tb1_G0E042"
        strsql = strsql + ",tb1.G0E043 as tb1_G0E043"
        strsql = strsql + ",tb1.G0E136 as tb1_G0E136"
        strsql = strsql + ",tb1.G0E044 as tb1_G0E044"
        strsql = strsql + ",tb1.G0E045 as tb1_G0E045"
        strsql = strsql + ",tb1.G0E046 as tb1_G0E046"
        strsql = strsql + ",tb1.G0E047 as tb1_G0E047"
        strsql = strsql + ",tb1.G0E048 as tb1_G0E048"
        strsql = strsql + ",tb1.G0E049 as tb1_G0E049"
        strsql = strsql + ",tb1.G0E050 as tb1_G0E050"
        strsql = strsql + ",tb1.G0E051 as tb1_G0E051"
        strsql = strsql + ",tb1.G0E052 as tb1_G0E052"
        strsql = strsql + ",tb1.G0E137 as tb1_G0E137"
        strsql = strsql + ",tb1.G0E054 as tb1_G0E054"
        strsql = strsql + ",tb1.G0E055 as tb1_G0E055"
        strsql = strsql + ",tb1.G0E056 as tb1_G0E056"
        strsql = strsql + ",tb1.G0E057 as tb1_G0E057"
        strsql = strsql + ",tb1.G0E058 as tb1_G0E058"
        strsql = strsql + ",tb1.G0E138 as tb1_G0E138"
        strsql = strsql + ",tb1.G0E060 as tb1_G0E060"
        strsql = strsql + ",tb1.G0E061 as tb1_G0E061"
        strsql = strsql + ",tb1.G0E062 as tb1_G0E062"
        strsql = strsql + ",tb1.G0E063 as tb1_G0E063"
        strsql = strsql + ",tb1.G0E064 as tb1_G0E064"
        strsql = strsql + ",tb1.G0E139 as tb1_G0E139"
        strsql = strsql + ",tb1.G0E066 as tb1_G0E066"
        strsql = strsql + ",tb1.G0E067 as tb1_G0E067"
        strsql = strsql + ",tb1.G0E068 as tb1_G0E068"
        strsql = strsql + ",tb1.G0E069 as tb1_G0E069"
        strsql = strsql + ",tb1.G0E070 as tb1_G0E070"
        strsql = strsql + ",tb1.G0E071 as tb1_G0E071"
        strsql = strsql + ",tb1.G0E072 as tb1_G0E072"
        strsql = strsql + ",tb1.G0E073 as tb1_G0E073"
        strsql = strsql + ",tb1.G0E074 as tb1_G0E074"
        strsql = strsql + ",tb1.G0E075 as tb1_G0E075"
        strsql = strsql + ",tb1.G0E076 as tb1_G0E076"
        strsql = strsql + ",tb1.G0E077 as tb1_G0E077"
        strsql = strsql + ",tb1.G0E078 as tb1_G0E078"
        strsql = strsql + ",tb1.G0E079 as tb1_G0E079"
        strsql = strsql + ",tb1.G0E080 as tb1_G0E080"
        strsql = strsql + ",tb1.G0E081 as tb1_G0E081"
        strsql = strsql + ",tb1.G0E082 as tb1_G0E082"
        strsql = strsql + ",tb1.G0E083 as tb1_G0E083"
        strsql = strsql + ",tb1.G0E084 as tb1_G0E084"
        strsql = strsql + ",tb1.G0E085 as tb1_G0E085"
        strsql = strsql + ",tb1.G0E086 as tb1_G0E086"
        strsql = strsql + ",tb1.G0E087 as tb1_G0E087"
        strsql = strsql + ",tb1.G0E088 as tb1_G0E088"
        strsql = strsql + ",tb1.G0E089 as tb1_G0E089"
        strsql = strsql + ",tb1.G0E090 as tb1_G0E090"
        strsql = strsql + ",tb1.G0E140 as tb1_G0E140"
        strsql = strsql + ",tb1.G0E141 as tb1_G0E141"
        strsql = strsql + ",tb1.G0E142 as tb1_G0E142"
        strsql = strsql + ",tb1.G0E143 as tb1_G0E143"
        strsql = strsql + ",tb1.G0E144 as tb1_G0E144"
        strsql = strsql + ",tb1.G0E156 as tb1_G0E156"
        strsql = strsql + ",tb1.G0E177 as tb1_G0E177"
        strsql = strsql + ",tb1.G0E178 as tb1_G0E178"
        strsql = strsql + ",tb1.G0E179 as tb1_G0E179"
        strsql = strsql + ",tb1.G0E180 as tb1_G0E180"
        strsql = strsql + ",tb1.G0E181 as tb1_G0E181"
        strsql = strsql + ",tb1.G0E182 as tb1_G0E182"
        strsql = strsql + ",tb1.MSG101 as tb1_MSG101"
        strsql = strsql + ",tb1.MSG102 as tb1_MSG102"
        strsql = strsql + ",tb1.MSG103 as tb1_MSG103"

        strsql = strsql + ", hm1.TNM as hm1_TNM"
        strsql = strsql + ", hm1.HNM as hm1_HNM"
        strsql = strsql + ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive, otherwise hcd, as three-digit text; e.g. oldhcd 0 with
        ' hcd 7 gives '007', and oldhcd 12 gives '012'. The FM modifier drops the leading blank
        ' to_char would otherwise add.
        strsql = strsql + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql = strsql + ", jm1.印刷F as jm1_印刷F"
        strsql = strsql + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsql = strsql + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strsql = strsql + ", gm1.GENGO as gm1_GENGO"
        strsql = strsql + ", gm1.SDATE as gm1_SDATE"
        strsql = strsql + ", gm2.GENGO as gm2_GENGO"
        strsql = strsql + ", gm2.SDATE as gm2_SDATE"

        strsql = strsql + " from GETUE0 as tb1"

        strsql = strsql + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql = strsql + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery collapses identical 状況県F rows. The join takes the HCD 000, DIV 'G'
        ' row for the same TUKI and TCD whatever tb1.HCD is, so all tb1 rows of one month show the
        ' same status, and each distinct status row matching those keys adds another output row.
        strsql = strsql + " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' Neither GENGO join refers to tb1: each picks the GENGO rows whose SDATE to EDATE span
        ' contains the date, compared as yyyyMMdd text. No match leaves the gm1_ or gm2_ columns
        ' null, and overlapping spans would repeat every row.
        strsql = strsql + " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql = strsql + " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' NENDO and TUKI are compared with VB's default Date-to-String form of the fields, not the
        ' yyyyMMdd used in the joins. Only HCD 000 or above 888 can pass; gikbn1 0 then also needs
        ' HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1 1 needs SEL = 1 in 保険者マスタ for that row, and any other gikbn1
        ' returns nothing. E.g. gikbn1 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 5 yields no rows, and with 0 only the
        ' HCD 000 row.
        strsql = strsql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                 " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " &
                 " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
                 " and  (tb1.HCD = 000 or tb1.HCD>888) " &
                 " and  (( " & gikbn1.ToString() & " = 0  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " &
                 " or  ( " & gikbn1.ToString() & "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        ' Ordering by TCD then HCD puts the HCD 000 row ahead of the codes above 888.
        strsql = strsql & " order by tb1.tcd, tb1.hcd"
        strsql = strsql + ";"
        Return strsql
    End Function

    ''' <summary>
    ''' Writes an alert script straight into the response. CR, LF and both quote kinds are stripped
    ''' from pMsg2 so it cannot break the single-quoted JavaScript literal. pMsg1 is inserted
    ''' unchanged, and the literal \n becomes the line break inside the alert.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim pCmStr As String
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        pCmStr = "<script language=javascript>"
        pCmStr += "alert('" & pMsg1 & "\n" & pMsg2 & "');"
        pCmStr += "</script>"
        Response.Write(pCmStr)
    End Sub
End Class
