' Streams GES印42.rdlc as a PDF built from one GETUE0 query. Page_Load copies the selection from
' Session("Param") into page fields, and Sql_Select_Set inlines those fields into the SQL. The
' first result table is bound as "DataSet1" and rendered. The fields must be set before
' Sql_Select_Set runs. A missing session redirects to login, a failure becomes an alert script,
' and the connection is closed in Finally.
Imports System.Data.Odbc
Imports ZALVANEX.ClsCommon
Imports Microsoft.Reporting.WebForms

Public Class GES印42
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

        ' Redirect throws ThreadAbortException outside the Try, so the rest of the method is
        ' skipped when Session("Param") is missing.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), Param_Struct)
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
        ' The key is the year of gﾈﾝﾄﾞ, yyyyMM of gﾈﾝｹﾞﾂ, then the three numbers zero-padded to 2,
        ' 3 and 2 digits; e.g. 2021, 2021-04, 1, 0, 0 gives 20212021040100000.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim physicalPath = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim cn As New OdbcDbIf
        Dim ds As New System.Data.DataSet("DataSet1")
        Dim rd As New ReportDataSource

        Dim sql As String

        sql = Sql_Select_Set()

        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1)

            ds = cn.ExecuteSql3(sql, -1)

            ' Reset drops earlier definitions so only this source is registered; the name
            ' "DataSet1" must match the dataset declared in the .rdlc.
            ReportViewer1.Reset()

            ReportViewer1.LocalReport.ReportPath = physicalPath & "GES印42.rdlc"
            rd.Name = "DataSet1"
            rd.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)

            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End ends the request via ThreadAbortException, which the empty catch
            ' absorbs; Finally still disconnects.
            Response.End()

            ds.Dispose()
            rd = Nothing

        Catch ex As System.Threading.ThreadAbortException

        Catch ex As Exception
            ' Any other exception replaces the PDF with an alert written into the response.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            cn.Disconnect()
        End Try


    End Sub

    ''' <summary>
    ''' Selects the key columns, the listed tb1 value columns, the three MSG texts and the joined
    ''' name, status and GENGO columns, each aliased with its table prefix; these aliases are the
    ''' DataTable column names the report binds to.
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
        strsql = strsql + ",tb1.MSG101 as tb1_MSG101"
        strsql = strsql + ",tb1.MSG102 as tb1_MSG102"
        strsql = strsql + ",tb1.MSG103 as tb1_MSG103"

        strsql = strsql + ", hm1.TNM as hm1_TNM"
        strsql = strsql + ", hm1.HNM as hm1_HNM"
        strsql = strsql + ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when positive, else hcd, as three digits; e.g. oldhcd 0 and hcd 3 give
        ' '003'.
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
        ' Status comes from the deduplicated 状況県F row for the same TUKI and TCD with HCD 000 and
        ' DIV 'G', independent of tb1.HCD; several distinct matches multiply the rows.
        strsql = strsql + " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' Not tied to tb1, each GENGO join takes the rows whose span contains the date as yyyyMMdd
        ' text; no match gives nulls.
        strsql = strsql + " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql = strsql + " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' Rows pass only with HCD 000 or above 888. gikbn1 0 then needs HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1
        ' 1 needs SEL = 1 in 保険者マスタ, and other values select nothing.
        strsql = strsql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                 " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " &
                 " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
                 " and  (tb1.HCD = 000 or tb1.HCD>888) " &
                 " and  (( " & gikbn1.ToString() & " = 0  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " &
                 " or  ( " & gikbn1.ToString() & "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        strsql = strsql & " order by tb1.tcd, tb1.hcd"
        strsql = strsql + ";"
        Return strsql
    End Function

    ''' <summary>
    ''' Emits an alert script; pMsg2 loses CR, LF and quotes so the single-quoted literal stays
    ''' intact.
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
