' Renders an RDLC report to PDF on page load and sends the PDF as the whole HTTP response.
' Page_Load takes the user's parameters from Session("Param") and copies them into fields. It then
' runs the query from Sql_Select_Set through OdbcDbIf, binds the first result table to
' J07045公印.rdlc as data source DataSet1, renders PDF bytes and ends the response. Sql_Select_Set
' reads those fields, so they must be set before it is called. Exceptions other than the
' ThreadAbortException raised by Response.End are shown through JMsgBox, which writes an alert
' script into the response.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Entity
Imports System.Web.ModelBinding
Imports System.Threading
Imports Microsoft.Reporting.WebForms

Public Class J07045公印
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    ''' <summary>
    ''' ReportViewer1 is used only for its LocalReport; the rendered PDF replaces the page output,
    ''' so the viewer itself is never displayed.
    ''' </summary>
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

    Private guserid As String                   'ユーザーID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  As Integer            'パラメータ．都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ   As Integer            'パラメータ．保険者番号
    ''' <summary>
    ''' gﾈﾝｹﾞﾂ supplies the date for the gm2 era join and is the base from which stuki is computed.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ        As DateTime
    ''' <summary>
    ''' The year of gﾈﾝﾄﾞ drives the NENDO filter, the Wareki columns and the gm1 era join.
    ''' </summary>
    Private gﾈﾝﾄﾞ         As DateTime           'パラメータ．年度
    Private gdiv          As Integer
    Private gmenu         As String
    Private gikbn1        As Integer
    Private gikbn2        As Integer
    Private gikbn3        As Integer
    Private gskbn1        As String
    Private gskbn2        As String
    Private gskbn3        As String
    Private gchkkey       As String
    Private gupdchk(8)    As String
    Private cm As New ClsCommon
    ''' <summary>
    ''' This default value is replaced by Session("Param") on every load.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' pageLoad
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッションチェック（例）
        If Session("Param") Is Nothing Then
            ' The redirect ends the response, so the rest of Page_Load never runs without
            ' parameters.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ   '常にセットされる
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ       '常にセットされる
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu

        '*************************
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        '*************************

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' This is the physical folder of the application root, where J07045公印.rdlc must be
        ' located.
        Dim strFpath1 As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        '----------------------------------------------------------

        Dim odb As New OdbcDbIf
        ' This empty DataSet is only a placeholder; ExecuteSql3 replaces it with the query result.
        Dim ds As New DataSet("DataSet1")
        Dim reportds As New ReportDataSource
        Dim sql As String = Sql_Select_Set()
        Try
            odb.Connect("kokuho", "kokuho", "kokuho", -1)
            ds = odb.ExecuteSql3(sql, -1)

            ' Reset clears any earlier report definition and data sources, so DataSet1 ends up as
            ' the only source bound.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = strFpath1 + "J07045公印.rdlc"

            ' The name must match the dataset name defined inside the RDLC file, or rendering
            ' fails because the data source is not supplied.
            reportds.Name = "DataSet1"
            ' Only the first result table is bound. When no row matches, the report renders from
            ' an empty table.
            reportds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(reportds)
            'PDFを作成
            Dim output As Byte() = ReportViewer1.LocalReport.Render("PDF")

            ' The content type makes the browser treat the body as a PDF document instead of HTML.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(output)
            ' Response.End raises ThreadAbortException. The empty Catch below absorbs it so that
            ' it is not shown as an error, and the Finally block still disconnects.
            Response.End()
            '----------------------------------------------
            ' Release objects

            ds.Dispose()


            reportds = Nothing


        Catch threx As Threading.ThreadAbortException

        Catch ex As Exception
            ' Failures in the query, the report path or rendering reach this handler and are shown
            ' to the user as a browser alert.
            JMsgBox("Page_Load", ex.Message)

        Finally
            ' The connection is closed on success, on the response-end abort and on errors alike.
            odb.Disconnect()
        End Try

    End Sub
    'SQL文(select)①
    Private Function Sql_Select_Set() As String
        Dim sq1 As String = ""

        ' Every tb1 column is aliased with a tb1_ prefix, and joined or computed columns carry
        ' their own aliases. The report fields bind to these alias names, so renaming one here
        ' requires the same change in the RDLC file.
        sq1 = "select "
        sq1 &= " tb1.NENDO as tb1_NENDO"
        sq1 &= ",tb1.TCD as tb1_TCD"
        sq1 &= ",tb1.J0011 as tb1_J0011"
        sq1 &= ",tb1.J0012 as tb1_J0012"
        sq1 &= ",tb1.J0013 as tb1_J0013"
        sq1 &= ",tb1.J0015 as tb1_J0015"
        sq1 &= ",tb1.J0016 as tb1_J0016"
        sq1 &= ",tb1.J0017 as tb1_J0017"
        sq1 &= ",tb1.J0018 as tb1_J0018"
        sq1 &= ",tb1.J0019 as tb1_J0019"
        sq1 &= ",tb1.J0021 as tb1_J0021"
        sq1 &= ",tb1.J0022 as tb1_J0022"
        sq1 &= ",tb1.J0023 as tb1_J0023"
        sq1 &= ",tb1.J0025 as tb1_J0025"
        sq1 &= ",tb1.J0026 as tb1_J0026"
        sq1 &= ",tb1.J0027 as tb1_J0027"
        sq1 &= ",tb1.J0028 as tb1_J0028"
        sq1 &= ",tb1.J0029 as tb1_J0029"
        sq1 &= ",tb1.J0031 as tb1_J0031"
        sq1 &= ",tb1.J0032 as tb1_J0032"
        sq1 &= ",tb1.J0033 as tb1_J0033"
        sq1 &= ",tb1.J0035 as tb1_J0035"
        sq1 &= ",tb1.J0036 as tb1_J0036"
        sq1 &= ",tb1.J0037 as tb1_J0037"
        sq1 &= ",tb1.J0038 as tb1_J0038"
        sq1 &= ",tb1.J0039 as tb1_J0039"
        sq1 &= ",tb1.J0041 as tb1_J0041"
        sq1 &= ",tb1.J0042 as tb1_J0042"
        sq1 &= ",tb1.J0043 as tb1_J0043"
        sq1 &= ",tb1.J0045 as tb1_J0045"
        sq1 &= ",tb1.J0046 as tb1_J0046"
        sq1 &= ",tb1.J0047 as tb1_J0047"
        sq1 &= ",tb1.J0048 as tb1_J0048"
        sq1 &= ",tb1.J0049 as tb1_J0049"
        sq1 &= ",tb1.J0051 as tb1_J0051"
        sq1 &= ",tb1.J0052 as tb1_J0052"
        sq1 &= ",tb1.J0053 as tb1_J0053"
        sq1 &= ",tb1.J0055 as tb1_J0055"
        sq1 &= ",tb1.J0056 as tb1_J0056"
        sq1 &= ",tb1.J0057 as tb1_J0057"
        sq1 &= ",tb1.J0058 as tb1_J0058"
        sq1 &= ",tb1.J0059 as tb1_J0059"
        sq1 &= ",tb1.J0061 as tb1_J0061"
        sq1 &= ",tb1.J0062 as tb1_J0062"
        sq1 &= ",tb1.J0071 as tb1_J0071"
        sq1 &= ",tb1.J0072 as tb1_J0072"
        sq1 &= ",tb1.J0073 as tb1_J0073"
        sq1 &= ",tb1.J0075 as tb1_J0075"
        sq1 &= ",tb1.J0076 as tb1_J0076"
        sq1 &= ",tb1.J0078 as tb1_J0078"
        sq1 &= ",tb1.J0079 as tb1_J0079"
        sq1 &= ",tb1.J0081 as tb1_J0081"
        sq1 &= ",tb1.J0082 as tb1_J0082"
        sq1 &= ",tb1.J0083 as tb1_J0083"
        sq1 &= ",tb1.J0085 as tb1_J0085"
        sq1 &= ",tb1.J0086 as tb1_J0086"
        sq1 &= ",tb1.J0088 as tb1_J0088"
        sq1 &= ",tb1.J0089 as tb1_J0089"
        sq1 &= ",tb1.J0091 as tb1_J0091"
        sq1 &= ",tb1.J0092 as tb1_J0092"
        sq1 &= ",tb1.J0093 as tb1_J0093"
        sq1 &= ",tb1.J0095 as tb1_J0095"
        sq1 &= ",tb1.J0096 as tb1_J0096"
        sq1 &= ",tb1.J0098 as tb1_J0098"
        sq1 &= ",tb1.J0099 as tb1_J0099"
        sq1 &= ",tb1.J0101 as tb1_J0101"
        sq1 &= ",tb1.J0102 as tb1_J0102"
        sq1 &= ",tb1.J0103 as tb1_J0103"
        sq1 &= ",tb1.J0105 as tb1_J0105"
        sq1 &= ",tb1.J0106 as tb1_J0106"
        sq1 &= ",tb1.J0108 as tb1_J0108"
        sq1 &= ",tb1.J0109 as tb1_J0109"
        sq1 &= ",tb1.J0111 as tb1_J0111"
        sq1 &= ",tb1.J0112 as tb1_J0112"
        sq1 &= ",tb1.J0113 as tb1_J0113"
        sq1 &= ",tb1.J0115 as tb1_J0115"
        sq1 &= ",tb1.J0116 as tb1_J0116"
        sq1 &= ",tb1.J0118 as tb1_J0118"
        sq1 &= ",tb1.J0119 as tb1_J0119"
        sq1 &= ",tb1.J0121 as tb1_J0121"
        sq1 &= ",tb1.J0122 as tb1_J0122"
        sq1 &= ",tb1.J0131 as tb1_J0131"
        sq1 &= ",tb1.J0132 as tb1_J0132"
        sq1 &= ",tb1.J0133 as tb1_J0133"
        sq1 &= ",tb1.J0135 as tb1_J0135"
        sq1 &= ",tb1.J0136 as tb1_J0136"
        sq1 &= ",tb1.J0137 as tb1_J0137"
        sq1 &= ",tb1.J0138 as tb1_J0138"
        sq1 &= ",tb1.J0139 as tb1_J0139"
        sq1 &= ",tb1.J0141 as tb1_J0141"
        sq1 &= ",tb1.J0142 as tb1_J0142"
        sq1 &= ",tb1.J0143 as tb1_J0143"
        sq1 &= ",tb1.J0145 as tb1_J0145"
        sq1 &= ",tb1.J0146 as tb1_J0146"
        sq1 &= ",tb1.J0147 as tb1_J0147"
        sq1 &= ",tb1.J0148 as tb1_J0148"
        sq1 &= ",tb1.J0149 as tb1_J0149"
        sq1 &= ",tb1.J0151 as tb1_J0151"
        sq1 &= ",tb1.J0152 as tb1_J0152"
        sq1 &= ",tb1.J0161 as tb1_J0161"
        sq1 &= ",tb1.J0162 as tb1_J0162"
        sq1 &= ",tb1.J0163 as tb1_J0163"
        sq1 &= ",tb1.J0165 as tb1_J0165"
        sq1 &= ",tb1.J0166 as tb1_J0166"
        sq1 &= ",tb1.J0167 as tb1_J0167"
        sq1 &= ",tb1.J0168 as tb1_J0168"
        sq1 &= ",tb1.J0169 as tb1_J0169"
        sq1 &= ",tb1.J0171 as tb1_J0171"
        sq1 &= ",tb1.J0172 as tb1_J0172"
        sq1 &= ",tb1.J0173 as tb1_J0173"
        sq1 &= ",tb1.J0175 as tb1_J0175"
        sq1 &= ",tb1.J0176 as tb1_J0176"
        sq1 &= ",tb1.J0177 as tb1_J0177"
        sq1 &= ",tb1.J0178 as tb1_J0178"
        sq1 &= ",tb1.J0179 as tb1_J0179"
        sq1 &= ",tb1.J0181 as tb1_J0181"
        sq1 &= ",tb1.J0182 as tb1_J0182"
        sq1 &= ",tb1.J0191 as tb1_J0191"
        sq1 &= ",tb1.J0192 as tb1_J0192"
        sq1 &= ",tb1.J0193 as tb1_J0193"
        sq1 &= ",tb1.J0001 as tb1_J0001"
        ' Eleven era-year strings are embedded as literal columns: Wareki for gﾈﾝﾄﾞ, Wareki1 to
        ' Wareki5 for one to five years later, and Wareki01 to Wareki05 for one to five years
        ' earlier. Each value is the cm.GetWareki result with spaces removed; for example, Wareki3
        ' comes from gﾈﾝﾄﾞ plus three years.
        sq1 &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sq1 &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sq1 &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sq1 &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sq1 &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sq1 &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sq1 &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sq1 &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sq1 &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sq1 &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sq1 &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        ' hm1 and tm1 come from left joins, so these names are null when no matching master row
        ' exists.
        sq1 &= ", hm1.TNM as hm1_TNM"
        sq1 &= ", hm1.HNM as hm1_HNM"
        sq1 &= ", tm1.TNM as tm1_TNM"
        ' The code is shown with three digits, and oldhcd takes priority when it is positive. For
        ' example, oldhcd 7 gives '007', while oldhcd 0 with hcd 12 gives '012'.
        sq1 &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sq1 &= ", gm1.GENGO as gm1_GENGO"
        sq1 &= ", gm1.SDATE as gm1_SDATE"
        sq1 &= ", gm2.GENGO as gm2_GENGO"
        sq1 &= ", gm2.SDATE as gm2_SDATE"
        sq1 &= ", gm3.GENGO as gm3_GENGO"
        sq1 &= ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so the condition reads (1 to 299) Or 0 Or 999. Those insurer
        ' numbers get three months before gﾈﾝｹﾞﾂ, and all others get two. With gﾈﾝｹﾞﾂ 2017-03-01,
        ' insurer 12 gives 2016-12-01, while insurer 300 gives 2017-01-01.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is inserted using the default Date-to-String conversion, so the text follows the
        ' current culture's date format.
        sq1 &= ",'" & stuki & "' as stuki"
        sq1 &= " from JISY0824公 as tb1"
        sq1 &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sq1 &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Each GENGO join selects the era row whose SDATE to EDATE range contains the given date,
        ' compared as yyyyMMdd strings: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for stuki. When no
        ' range matches, the era columns come back null.
        sq1 &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sq1 &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sq1 &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' HCD is fixed at 999 here, so the report always reads the 999 row for the prefecture,
        ' whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds. NENDO is compared with gﾈﾝﾄﾞ in its default string form.
        sq1 &= "  where " _
                   & "tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
                    & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                    & " and " & " tb1.HCD = " & "999"
        sq1 &= " ORDER BY tb1.hcd "

        sq1 &= ";"

        Return sq1
    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim wMsg As String

        wMsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks so that both messages stay inside
        ' the single-quoted alert literal.
        wMsg &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        wMsg &= "</script>"
        ' The script is written straight into the response output rather than being registered
        ' with ClientScript.
        Response.Write(wMsg)

    End Sub


End Class
