' Streams a PDF of the local report GA0印5.rdlc to the browser, filled with the GETUA0 rows of one
' month. Page_Load copies the session's Param_Struct into page fields, gets the SELECT text from
' Sql_Select_Set, runs it over ODBC, binds the first result table to the report as DataSet1,
' renders PDF bytes and ends the response. A missing session sends the user to the login page with
' mode=timeout. Any other failure is reported as a browser alert through JMsgBox.
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI

Partial Public Class GA0印5
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' These fields are refilled from the session on every load. Sql_Select_Set reads
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and gikbn1, so they must be set before it is
    ''' called.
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

        ' Response.Redirect ends the request by throwing ThreadAbortException outside the Try
        ' below, so nothing after this line runs when Param is absent.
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
            ' Reset clears any definition and data sources the viewer already holds before the
            ' path and DataSet1 are set.
            ReportViewer1.Reset()
            ' locReportPath is MapPath of the application path plus "/", so the .rdlc is looked up
            ' in the application root.
            ReportViewer1.LocalReport.ReportPath = locReportPath & "GA0印5.rdlc"
            ' This name must match the dataset name inside the .rdlc. The report then sees the
            ' columns under the alias names built in Sql_Select_Set.
            repDS.Name = "DataSet1"
            repDS.Value = dsPrint.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(repDS)
            Dim mimeType As String = Nothing, encoding As String = Nothing, filenameExtension As String = Nothing, streamids As String() = Nothing, warnings As Warning() = Nothing
            ' Render fills mimeType and the other ByRef outputs, but none of them is used; the
            ' content type is set by hand below.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, filenameExtension, streamids, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            '開放
            odbc.Disconnect()
            dsPrint.Dispose()
            repDS = Nothing

            ' Response.End stops the request by raising ThreadAbortException, which the empty
            ' Catch below absorbs.
            Response.End()

        Catch expn As System.Threading.ThreadAbortException
        Catch expn As Exception
            ' This Catch must stay after the ThreadAbortException one, or the normal end of the
            ' response would reach JMsgBox. Disconnect runs first, so if it throws, the handler is
            ' left before the alert is written.
            odbc.Disconnect()
            JMsgBox("Page_Load", expn.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Builds the single SELECT the report runs, with the page fields written into the text as
    ''' literals. Each column is aliased with its table prefix (tb1_, hm1_ and so on), so joined
    ''' columns with equal names stay distinct in the DataTable.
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
        SqlStr &= ",tb1.G0A020 as tb1_G0A020"
        SqlStr &= ",tb1.G0A123 as tb1_G0A123"
        SqlStr &= ",tb1.G0A036 as tb1_G0A036"
        SqlStr &= ",tb1.G0A126 as tb1_G0A126"
        SqlStr &= ",tb1.G0A127 as tb1_G0A127"
        SqlStr &= ",tb1.G0A128 as tb1_G0A128"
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
        SqlStr &= ",tb1.G0A152 as tb1_G0A152"
        SqlStr &= ",tb1.G0A170 as tb1_G0A170"
        SqlStr &= ",tb1.G0A171 as tb1_G0A171"
        SqlStr &= ",tb1.G0A153 as tb1_G0A153"
        SqlStr &= ",tb1.G0A179 as tb1_G0A179"
        SqlStr &= ",tb1.G0A180 as tb1_G0A180"
        SqlStr &= ",tb1.G0A178 as tb1_G0A178"
        SqlStr &= ",tb1.G0A174 as tb1_G0A174"
        SqlStr &= ",tb1.G0A172 as tb1_G0A172"
        SqlStr &= ",tb1.G0A176 as tb1_G0A176"
        SqlStr &= ",tb1.MSG201 as tb1_MSG201"
        SqlStr &= ",tb1.MSG202 as tb1_MSG202"
        SqlStr &= ",tb1.MSG203 as tb1_MSG203"
        SqlStr &= ", hm1.TNM as hm1_TNM"
        SqlStr &= ", hm1.HNM as hm1_HNM"
        SqlStr &= ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is above zero, else hcd, as three digits: oldhcd 0 with hcd 7 gives
        ' '007', and oldhcd 12 gives '012'. FM drops the sign space. A missing hm1 row yields
        ' null.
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
        ' The GROUP BY over every selected column leaves only distinct jm1 rows. DIV='G' sits in
        ' the ON clause, so tb1 rows with no match are kept with null jm1 columns, while several
        ' distinct matches repeat the tb1 row.
        SqlStr &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        SqlStr &= " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='A'"
        ' gm1 and gm2 have no key to tb1: each joins every GENGO row whose SDATE to EDATE range
        ' holds the date as 8-digit text (2019-05-01 gives '20190501'). With no such row the
        ' columns are null; with two, the result rows double.
        SqlStr &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SqlStr &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"


        SqlStr &= "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'"
        SqlStr &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        ' These are numeric bounds, so 001 is 1: codes 1 through 887 inclusive.
        SqlStr &= "  and  tb1.HCD between 001 and 887"
        ' gikbn1 picks the filter: 0 keeps only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps rows whose
        ' 保険者マスタ SEL is 1, and any other value matches no row. The scalar subquery must find at
        ' most one 保険者マスタ row per TCD and HCD, or the query fails.
        SqlStr &= "  and  (( " & gikbn1.ToString & " = 0  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")"
        SqlStr &= "  or  ( " & gikbn1.ToString & "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        SqlStr &= " order by tb1.tcd, tb1.hcd"
        SqlStr &= ";"

        Sql_Select_Set = SqlStr

    End Function
    ''' <summary>
    ''' Writes a script that raises a browser alert with pMsg1, a line break and pMsg2. CR, LF and
    ''' both quote kinds are stripped from pMsg2 so it stays on one line inside the single-quoted
    ''' literal; for example, "can't connect" becomes "cant connect". pMsg1 is written as given.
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
