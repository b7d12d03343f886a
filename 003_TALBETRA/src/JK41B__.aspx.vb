' Renders a PDF report for the session's fiscal year and prefecture. Page_Load copies the
' logged-in parameters from session into page fields, and Sql_Select_Set turns them into one query
' string. The query result is bound to a local report definition and streamed back as PDF. Errors
' other than the thread abort raised by Response.End reach the user as a browser alert through
' JMsgBox.
Imports Microsoft
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient

Partial Public Class JK41B公印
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
    Dim pm As ClsCommon.Param_Struct = Nothing

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without a stored Param the user is sent to the login page; the one-argument Redirect
        ' ends the response, so the copies below do not run with an empty pm.
        If Session.Item("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session.Item("Param")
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
        ' The key joins fixed-width parts; fiscal year 2023, month 2024-03, prefecture 13, insurer
        ' 5 and division 1 give 20232024031300501.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim serverpath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim dbm As OdbcDbIf = New OdbcDbIf
        Dim ds As New Data.DataSet("DataSet1")
        Dim dataSource1 As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim SQLWrk As String = Sql_Select_Set()

        Try
            dbm.Connect("kokuho", "kokuho", "kokuho", -1)
            ds = dbm.ExecuteSql3(SQLWrk, -1)

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = serverpath & "JK41B公印.rdlc"

            '' ﾃﾞｰﾀｿｰｽへの関連付け

            dataSource1.Name = "DataSet1"
            ' The data source name must match the dataset name used in the report definition, and
            ' only the first result table is bound.
            dataSource1.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(dataSource1)

            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End aborts the request thread by raising ThreadAbortException, which the
            ' first Catch swallows so that no error alert follows a delivered PDF.
            Response.End()

            ds.Dispose()
            dataSource1 = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            Call JMsgBox("Page_Load", ex.Message)

        Finally
            ' Runs even after the abort from Response.End, so the connection is closed whether the
            ' render succeeds or fails.
            dbm.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the whole report query as one string, embedding session values and precomputed era
    ''' strings as literals.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim col As String = ""
        Sql_Select_Set = ""

        col = "select "
        col += " tb1.J0021 as tb1_J0021"
        col += ",tb1.NENDO as tb1_NENDO"
        col += ",tb1.TCD as tb1_TCD"
        col += ",tb1.HCD as tb1_HCD"
        col += ",tb1.J0011 as tb1_J0011"
        col += ",tb1.J0012 as tb1_J0012"
        col += ",tb1.J0061 as tb1_J0061"
        col += ",tb1.J0062 as tb1_J0062"
        col += ",tb1.J0071 as tb1_J0071"
        col += ",tb1.J0072 as tb1_J0072"
        col += ",tb1.J0081 as tb1_J0081"
        col += ",tb1.J0082 as tb1_J0082"
        col += ",tb1.J0091 as tb1_J0091"
        col += ",tb1.J0092 as tb1_J0092"

        ' Era-formatted year labels from cm.GetWareki for the fiscal year and the five years on
        ' either side are passed through as constant columns, with spaces removed.
        col += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        col += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        col += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        col += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        col += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        col += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        col += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        col += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        col += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        col += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        col += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        col += ", hm1.TNM as hm1_TNM"
        col += ", hm1.HNM as hm1_HNM"
        col += ", tm1.TNM as tm1_TNM"
        col += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        col += ", gm1.GENGO as gm1_GENGO"
        col += ", gm1.SDATE as gm1_SDATE"
        col += ", gm2.GENGO as gm2_GENGO"
        col += ", gm2.SDATE as gm2_SDATE"
        col += ", gm3.GENGO as gm3_GENGO"
        col += ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so insurer 0, 1–299 or 999 steps back three months and any
        ' other insurer two; with month 2024-04-01, insurer 999 gives 2024-01-01 and insurer 300
        ' gives 2024-02-01.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        col += ",'" & stuki & "' as stuki"

        col += " from JISK04B公 as tb1"

        col += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        col += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Each GENGO join picks the era rows whose SDATE to EDATE range contains the given date,
        ' comparing yyyyMMdd strings.
        col += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        col += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        col += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Only the fixed insurer code 999 is selected, whatever insurer number the session holds.
        col += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & " and  tb1.HCD = 999"

        col += " ORDER BY tb1.hcd "
        col += ";"
        Return col
    End Function


    ''' <summary>
    ''' Emits a browser alert with both messages on separate lines; JavaScriptStringEncode escapes
    ''' quotes and line breaks so the text cannot end the script string.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim buf As String = "<script language=javascript>"
        buf += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        buf += "</script>"

        Response.Write(buf)

    End Sub

End Class
