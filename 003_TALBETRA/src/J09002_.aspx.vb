' Turns the session's parameters into a single-query PDF report and sends it as the whole
' response. Page_Load copies Param_Struct from session into page fields, and Sql_Select_Set embeds
' those fields in one SELECT. Page_Load then runs that query over ODBC, binds the first result
' table to J09002印.rdlc and writes the rendered PDF. The fields must be set before Sql_Select_Set
' runs, because it reads them instead of taking arguments.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc

Public Class J09002印
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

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

        ' Without session parameters the user is sent to the login page; Redirect ends the
        ' response, so the copies below run only when Param exists.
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
        ' Fixed-width key: the year of gﾈﾝﾄﾞ, then the year and month of gﾈﾝｹﾞﾂ, then the two
        ' codes padded to 2 and 3 digits and gdiv padded to 2. For example, 2023, 2023-05, 7, 12
        ' and 1 give "20232023050701201".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Folder = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim objODBC As New OdbcDbIf
        Dim dsList As New DataSet("DataSet1")
        Dim datasource = New ReportDataSource

        ' The query is built before the Try, so an error while assembling it is not reported
        ' through JMsgBox.
        Dim str As String = Sql_Select_Set()

        Try
            objODBC.Connect("kokuho", "kokuho", "<password>", -1)

            dsList = objODBC.ExecuteSql3(str, -1)

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = Folder & "J09002印.rdlc"
            datasource.Name = "DataSet1"
            datasource.Value = dsList.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(datasource)

            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException; the empty Catch below swallows it so no
            ' alert text follows the PDF bytes, and Finally still disconnects.
            Response.End()

            dsList.Dispose()
            datasource = Nothing

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)

        Finally
            objODBC.Disconnect()
        End Try

    End Sub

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

        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        str = str & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        str = str & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        str = str & ", hm1.TNM as hm1_TNM"
        str = str & ", hm1.HNM as hm1_HNM"
        str = str & ", tm1.TNM as tm1_TNM"
        ' Three-digit code text: oldhcd when it is above zero, otherwise hcd. FM drops the padding
        ' space, so an oldhcd of 5 gives '005', and a null oldhcd fails the test and falls back to
        ' hcd.
        str = str & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        str = str & ", jm1.印刷F as jm1_印刷F"
        str = str & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        str = str & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        str = str & ", gm1.GENGO as gm1_GENGO"
        str = str & ", gm1.SDATE as gm1_SDATE"
        str = str & ", gm2.GENGO as gm2_GENGO"
        str = str & ", gm2.SDATE as gm2_SDATE"
        str = str & ", gm3.GENGO as gm3_GENGO"
        str = str & ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test is (1 to 299) or 0 or 999. Those codes step
        ' gﾈﾝｹﾞﾂ back three months and all others two: 2024-04-01 becomes 2024-01-01 for code 12
        ' and 2024-02-01 for code 300.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        str = str & ",'" & stuki & "' as stuki"

        str = str & " from JISY10 as tb1"
        str = str & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        str = str & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery collapses 状況F to distinct combinations, and only rows with DIV 'J'
        ' are joined. A tb1 row with no match keeps nulls in the jm1_ columns, and several
        ' distinct combinations for one key give one output row each.
        str = str & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        str = str & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        str = str & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        str = str & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        str = str & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        str = str & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        str = str & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 chooses the selection: 0 keeps only the row for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every code
        ' whose 保険者マスタ row has SEL = 1, and any other value matches nothing. In every case the
        ' code must lie between 1 and 299, so gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 999 with gikbn1 0 returns no rows.
        str = str & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299 "
        str = str & " and  tb1.DIV = 01"
        str = str & " order by tb1.hcd"
        str = str & ";"

        Sql_Select_Set = str

    End Function

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert. JavaScriptStringEncode escapes quotes
    ''' and backslashes so neither text can close the single-quoted literal, and the \n reaches the
    ''' script as a line-break escape.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim msg As String
        msg = "<script language=javascript>"
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"

        Response.Write(msg)
    End Sub

End Class
