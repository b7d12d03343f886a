' Streams a PDF of the local report GA0印6.rdlc, following the same path as GA0印5: session
' Param_Struct into page fields, SELECT from Sql_Select_Set, ODBC query, first table bound as
' DataSet1, PDF render, Response.End. Its query adds G0A184 and omits several GETUA0 columns that
' GA0印5 selects. On failure it writes the alert before disconnecting and ignores any error from
' the disconnect.
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI

Partial Public Class GA0印6
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' These fields are copied from the session on each load and read by Sql_Select_Set, so
    ''' Page_Load must fill them before building the query.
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

        ' With no Param in the session, Redirect raises ThreadAbortException here, outside the
        ' Try, and the page stops.
        If Session("Param") Is Nothing Then :  Response.Redirect("../KLKYO/login.aspx?mode=timeout") : Else : pm = CType(Session("Param"), ClsCommon.Param_Struct) : End If

        'ﾏｽﾀ保持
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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'Create Objects
        Dim locReportPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim odbc As OdbcDbIf
        Dim dsPrint As DataSet
        Dim repDS As ReportDataSource
        Dim Sql As String

        'Initializing Objects
        odbc = New OdbcDbIf
        dsPrint = New DataSet("DataSet1")
        repDS = New ReportDataSource()
        'Sql
        Sql = Sql_Select_Set()

        Try

            'Connection and Query.
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            dsPrint = odbc.ExecuteSql3(Sql, -1)
            ' Reset drops what the viewer held before, so only this report path and data source
            ' apply.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = locReportPath & "GA0印6.rdlc"
            ' This name has to match the dataset declared in GA0印6.rdlc, whose fields are the
            ' aliased column names of the query.
            repDS.Name = "DataSet1"
            repDS.Value = dsPrint.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(repDS)
            Dim mimeType As String = Nothing, encoding As String = Nothing, filenameExtension As String = Nothing, streamids As String() = Nothing, warnings As Warning() = Nothing
            ' "PDF" renders all pages into one byte array. The ByRef outputs are filled but left
            ' unused.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, filenameExtension, streamids, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            '開放
            odbc.Disconnect()
            dsPrint.Dispose()
            repDS = Nothing

            ' The ThreadAbortException raised by End is swallowed by the first Catch, so a normal
            ' finish never reaches JMsgBox.
            Response.End()

        Catch expn As System.Threading.ThreadAbortException
        Catch expn As Exception
            ' The alert is written first. The Disconnect that follows is wrapped so that its
            ' failure (for example, when Connect itself had thrown) cannot replace the reported
            ' error.
            JMsgBox("Page_Load", expn.Message)
            Try
                odbc.Disconnect()
            Catch
            End Try
        End Try


    End Sub
    ''' <summary>
    ''' Returns the report query as one string. The page fields are written into it as literals, so
    ''' they must already be set, and every column carries a table-prefix alias that becomes its
    ''' DataTable column name.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim SqlStr As String = ""

        SqlStr = "select "
        SqlStr &= " tb1.NENDO as tb1_NENDO"
        SqlStr &= ",tb1.TUKI as tb1_TUKI"
        SqlStr &= ",tb1.TCD as tb1_TCD"
        SqlStr &= ",tb1.HCD as tb1_HCD"
        SqlStr &= ",tb1.G0A008 as tb1_G0A008"
        SqlStr &= ",tb1.G0A016 as tb1_G0A016"
        SqlStr &= ",tb1.G0A120 as tb1_G0A120"
        SqlStr &= ",tb1.G0A121 as tb1_G0A121"
        SqlStr &= ",tb1.G0A122 as tb1_G0A122"
        SqlStr &= ",tb1.G0A037 as tb1_G0A037"
        SqlStr &= ",tb1.G0A038 as tb1_G0A038"
        SqlStr &= ",tb1.G0A039 as tb1_G0A039"
        SqlStr &= ",tb1.G0A040 as tb1_G0A040"
        SqlStr &= ",tb1.G0A041 as tb1_G0A041"
        SqlStr &= ",tb1.G0A042 as tb1_G0A042"
        SqlStr &= ",tb1.G0A044 as tb1_G0A044"
        SqlStr &= ",tb1.G0A045 as tb1_G0A045"
        SqlStr &= ",tb1.G0A046 as tb1_G0A046"
        SqlStr &= ",tb1.G0A047 as tb1_G0A047"
        SqlStr &= ",tb1.G0A048 as tb1_G0A048"
        SqlStr &= ",tb1.G0A043 as tb1_G0A043"
        SqlStr &= ",tb1.G0A056 as tb1_G0A056"
        SqlStr &= ",tb1.G0A057 as tb1_G0A057"
        SqlStr &= ",tb1.G0A058 as tb1_G0A058"
        SqlStr &= ",tb1.G0A113 as tb1_G0A113"
        SqlStr &= ",tb1.G0A151 as tb1_G0A151"
        SqlStr &= ",tb1.G0A171 as tb1_G0A171"
        SqlStr &= ",tb1.G0A153 as tb1_G0A153"
        SqlStr &= ",tb1.G0A179 as tb1_G0A179"
        SqlStr &= ",tb1.G0A180 as tb1_G0A180"
        SqlStr &= ",tb1.G0A178 as tb1_G0A178"
        SqlStr &= ",tb1.G0A174 as tb1_G0A174"
        SqlStr &= ",tb1.G0A172 as tb1_G0A172"
        SqlStr &= ",tb1.G0A176 as tb1_G0A176"
        SqlStr &= ",tb1.G0A184 as tb1_G0A184"
        SqlStr &= ",tb1.MSG201 as tb1_MSG201"
        SqlStr &= ",tb1.MSG202 as tb1_MSG202"
        SqlStr &= ",tb1.MSG203 as tb1_MSG203"
        SqlStr &= ", hm1.TNM as hm1_TNM"
        SqlStr &= ", hm1.HNM as hm1_HNM"
        SqlStr &= ", tm1.TNM as tm1_TNM"
        ' Takes oldhcd when positive, otherwise hcd, padded to three digits: hcd 45 with oldhcd 0
        ' gives '045'.
        SqlStr &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SqlStr &= ", jm1.印刷F as jm1_印刷F"
        SqlStr &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SqlStr &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SqlStr &= ", sm1.NAME as sm1_NAME"
        SqlStr &= ", gm1.GENGO as gm1_GENGO"
        SqlStr &= ", gm1.SDATE as gm1_SDATE"
        SqlStr &= ", gm2.GENGO as gm2_GENGO"
        SqlStr &= ", gm2.SDATE as gm2_SDATE"
        SqlStr &= " from GETUA0 as tb1"
        SqlStr &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SqlStr &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouping removes duplicate 状況F rows, and the DIV='G' test in ON keeps unmatched tb1
        ' rows with nulls. Differing 印刷F or check values still produce one output row each.
        SqlStr &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        SqlStr &= " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='A'"
        ' This join is keyed only on the date: gﾈﾝﾄﾞ for gm1 and gﾈﾝｹﾞﾂ for gm2, compared as
        ' yyyyMMdd text against SDATE and EDATE, so overlapping ranges multiply rows and no match
        ' leaves nulls.
        SqlStr &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SqlStr &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"


        SqlStr &= "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'"
        SqlStr &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        ' 001 is read as the number 1, so HCD from 1 to 887 inclusive passes.
        SqlStr &= "  and  tb1.HCD between 001 and 887"
        ' With gikbn1 = 0 only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ passes. With 1, rows whose 保険者マスタ SEL
        ' is 1 pass. Any other value returns nothing.
        SqlStr &= "  and  (( " & gikbn1.ToString & " = 0  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")"
        SqlStr &= "  or  ( " & gikbn1.ToString & "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        SqlStr &= " order by tb1.tcd, tb1.hcd"
        SqlStr &= ";"

        Sql_Select_Set = SqlStr

    End Function
    ''' <summary>
    ''' Emits an alert script with both messages separated by the JavaScript escape \n. Quotes and
    ''' line breaks are removed only from pMsg2, which keeps the single-quoted string intact.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim str As String

        '改行、「'」、「"」削除
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        str = "<script language=javascript>"
        str = str & "alert('" & pMsg1 & "\n" & pMsg2 & "');"
        str = str & "</script>"

        Response.Write(str)
    End Sub

End Class
