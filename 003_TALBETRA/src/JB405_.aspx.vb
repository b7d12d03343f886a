' Renders a PDF report for the year and prefecture code held in the session parameter struct.
' Page_Load copies that struct into the fields first, because Sql_Select_Set reads them to build
' its query text. The query runs over ODBC, and its first table is bound to a local RDLC report as
' DataSet1. The PDF bytes become the whole response, and other failures reach the browser through
' JMsgBox.
Imports Microsoft.Reporting.WebForms
Imports System
Imports System.Web

Public Class JB405印
    Inherits System.Web.UI.Page


    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Dim gupdchk(8) As String
    Private cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' With no session struct the user is sent to the login page; Response.Redirect ends the
        ' response, so nothing below runs.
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
        ' Joins the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, then the padded codes: year 2020,
        ' month 2020-04 and codes 5, 12, 5 give 20202020040501205.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        Dim root As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim dba As New OdbcDbIf
        Dim ds As DataSet = New DataSet("DataSet1")
        Dim rds As ReportDataSource = New ReportDataSource

        Dim StrSQL1 As String = Sql_Select_Set()

        Try
            dba.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)

            ds = dba.ExecuteSql3(StrSQL1, -1)

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = root + "JB405印.rdlc"
            ' This name must match the data source name that the RDLC file declares.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            Dim b() As Byte
            b = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(b)
            ' Response.End raises ThreadAbortException; the empty catch swallows it so a finished
            ' download is not shown as an error, and Finally still disconnects.
            Response.End()

            ds.Dispose()
            rds = Nothing
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            dba.Disconnect()
        End Try

    End Sub
    Private Function Sql_Select_Set() As String
        Dim Sql As String = ""

        Sql = "select "
        Sql &= " tb1.NENDO as tb1_NENDO"
        Sql &= ",tb1.TCD as tb1_TCD"
        Sql &= ",tb1.HCD as tb1_HCD"
        Sql &= ",tb1.JB0012 as tb1_JB0012"
        Sql &= ",tb1.JB0013 as tb1_JB0013"
        Sql &= ",tb1.JB0014 as tb1_JB0014"
        Sql &= ",tb1.JB0015 as tb1_JB0015"
        Sql &= ",tb2.件数03 as tb2_件数03"
        Sql &= ",tb2.JB001203 as tb2_JB001203"
        Sql &= ",tb2.JB001303 as tb2_JB001303"
        Sql &= ",tb2.JB001403 as tb2_JB001403"
        Sql &= ",tb2.JB001503 as tb2_JB001503"
        ' Builds four year labels, from two years before gﾈﾝﾄﾞ to one year after it. They are
        ' computed in VB and sent as quoted constants without spaces, so every row carries the
        ' same four values.
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql &= ", hm1.TNM as hm1_TNM"
        Sql &= ", hm1.HNM as hm1_HNM"
        Sql &= ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive, else hcd, as three digits: 7 becomes 007.
        Sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql &= ", jm1.印刷F as jm1_印刷F"
        Sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        Sql &= ", gm1.GENGO as gm1_GENGO"
        Sql &= ", gm1.SDATE as gm1_SDATE"
        Sql &= ", gm2.GENGO as gm2_GENGO"
        Sql &= ", gm2.SDATE as gm2_SDATE"
        Sql &= ", gm3.GENGO as gm3_GENGO"
        Sql &= ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so codes 1 to 299, 0 and 999 step back three months from
        ' gﾈﾝｹﾞﾂ and all others two. From 2020-04-01, code 150 gives 2020-01-01 and code 300 gives
        ' 2020-02-01.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        Sql &= ",'" & stuki & "' as stuki"

        Sql &= " from JB04001 as tb1"
        Sql &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        Sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column merges identical status rows, so they do not repeat
        ' report rows.
        Sql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' Picks the GENGO row whose SDATE to EDATE range holds the date; yyyyMMdd strings compare
        ' in date order.
        Sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' DIV 05 selects this report's rows, and tb2 must carry the same value in DIV01.
        Sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.DIV = 05"
        Sql &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        Sql &= ";"

        Sql_Select_Set = Sql
    End Function
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim jscript As String = "<script language=javascript>"
        ' The encoding keeps quotes in an exception message from closing the alert string early;
        ' the literal \n puts the two texts on separate lines.
        jscript &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        jscript &= "</script>"
        Response.Write(jscript)
    End Sub
End Class
