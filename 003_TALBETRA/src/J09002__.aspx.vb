' Builds a PDF from the JISY10公 rows for code 999 under the session's gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' sends it as the whole response. Page_Load copies Param_Struct from session into page fields, and
' Sql_Select_Set reads them to build one SELECT. Page_Load then runs it over ODBC, binds the first
' table to J09002公印.rdlc and writes the rendered PDF. Failures other than the end-of-response
' abort appear as a browser alert through JMsgBox.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc

Public Class J09002公印
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

    ''' <summary>
    ''' Page-level copies of the session parameters, filled again on every request by Page_Load and
    ''' read by Sql_Select_Set.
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
        Dim Folder As String

        If Session("Param") Is Nothing Then
            ' パラメタなし
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)  ' パラメタ取込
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
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical path of the application root; the .rdlc definition is loaded from that folder.
        Folder = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim objODBC As New OdbcDbIf
        Dim dsList As New DataSet("DataSet1")
        Dim datasource = New ReportDataSource

        Dim str As String = Sql_Select_Set()

        Try
            objODBC.Connect("kokuho", "kokuho", "<password>", -1)

            dsList = objODBC.ExecuteSql3(str, -1)

            ' Reset clears earlier report state. The source name DataSet1 must match the dataset
            ' name declared in the .rdlc for the report to bind its fields.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = Folder & "J09002公印.rdlc"
            datasource.Name = "DataSet1"
            datasource.Value = dsList.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(datasource)

            ' Renders the whole report into PDF bytes in memory; the Nothing arguments leave
            ' device settings at their defaults and ignore the output details.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            Response.End()

            dsList.Dispose()
            datasource = Nothing

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, such as a query error or a missing report file, is written to the
            ' page as an alert.
            JMsgBox("Page_Load", ex.Message)

        Finally
            objODBC.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT with every column aliased by its table prefix, so the report can tell
    ''' same-named columns such as hm1.TNM and tm1.TNM apart.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim str As String = ""

        str = "select "
        str = str & " tb1.NENDO as tb1_NENDO"
        str = str & ",tb1.TCD as tb1_TCD"
        str = str & ",tb1.HCD as tb1_HCD"
        str = str & ",tb1.J0232 as tb1_J0232"
        str = str & ",tb1.J0332 as tb1_J0332"
        str = str & ",tb1.J0532 as tb1_J0532"
        str = str & ",tb1.J0211 as tb1_J0211"
        str = str & ",tb1.J0221 as tb1_J0221"
        str = str & ",tb1.J0231 as tb1_J0231"
        str = str & ",tb1.J0311 as tb1_J0311"
        str = str & ",tb1.J0321 as tb1_J0321"
        str = str & ",tb1.J0331 as tb1_J0331"
        str = str & ",tb1.J0511 as tb1_J0511"
        str = str & ",tb1.J0521 as tb1_J0521"
        str = str & ",tb1.J0531 as tb1_J0531"
        str = str & ",tb1.J0051 as tb1_J0051"
        str = str & ",tb1.J0061 as tb1_J0061"
        str = str & ",tb1.J0071 as tb1_J0071"
        str = str & ",tb1.J0233 as tb1_J0233"
        str = str & ",tb1.J0333 as tb1_J0333"
        str = str & ",tb1.J0533 as tb1_J0533"
        str = str & ",tb1.J0261 as tb1_J0261"
        str = str & ",tb1.J0262 as tb1_J0262"
        str = str & ",tb1.J0361 as tb1_J0361"
        str = str & ",tb1.J0362 as tb1_J0362"
        str = str & ",tb1.J0561 as tb1_J0561"
        str = str & ",tb1.J0562 as tb1_J0562"

        ' Eleven text columns that are the same on every row: cm.GetWareki of gﾈﾝﾄﾞ shifted by 0
        ' to +5 and by -1 to -5 years, with spaces removed and each embedded as a quoted literal.
        str = str & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        str = str & ", hm1.TNM as hm1_TNM"
        str = str & ", hm1.HNM as hm1_HNM"
        str = str & ", tm1.TNM as tm1_TNM"
        str = str & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        str = str & ", gm1.GENGO as gm1_GENGO"
        str = str & ", gm1.SDATE as gm1_SDATE"
        str = str & ", gm2.GENGO as gm2_GENGO"
        str = str & ", gm2.SDATE as gm2_SDATE"
        str = str & ", gm3.GENGO as gm3_GENGO"
        str = str & ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so codes 1 to 299, 0 and 999 step gﾈﾝｹﾞﾂ back three months
        ' and all others two. The test uses the session's gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, not the 999 filtered
        ' below, so a session code of 300 still gives two months.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Inserted through VB's default Date-to-String conversion, so the text follows the server
        ' culture, unlike the yyyyMMdd strings that the GENGO joins use.
        str = str & ",'" & stuki & "' as stuki"

        str = str & " from JISY10公 as tb1"
        str = str & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        str = str & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Each GENGO join takes the row whose SDATE to EDATE range holds the date. Fixed-width
        ' yyyyMMdd text sorts in the same order as the dates, and no match leaves that prefix's
        ' columns null.
        str = str & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        str = str & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        str = str & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ is compared through its default string conversion; DIV = 01 is the number 1.
        str = str & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        str = str & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Only code 999 is read, whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or gikbn1 hold.
        str = str & " and  tb1.HCD = 999 "
        str = str & " and  tb1.DIV = 01"
        str = str & " ORDER BY tb1.hcd "
        str = str & ";"

        Sql_Select_Set = str

    End Function

    ''' <summary>
    ''' Shows both messages on separate lines of a browser alert. JavaScriptStringEncode escapes
    ''' quotes and backslashes so neither text can close the single-quoted literal.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim msg As String
        msg = "<script language=javascript>"
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"

        Response.Write(msg)
    End Sub

End Class
