' Produces a PDF report from JB05111 and JB05112 for the NENDO and TCD stored in the session,
' streaming it as the whole response. Page_Load first loads the session's Param_Struct into
' fields, then Sql_Select_Set turns those fields into one SELECT with master, status and era
' lookups. The first table returned is attached as DataSet1 to JB5B印.rdlc and rendered to PDF.
' Failures other than the thread abort are reported to the browser through JMsgBox. The query text
' reads the fields, so they must be assigned before it is built.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI
Imports System.Web.UI.WebControls
Public Class JB5B印
    Inherits System.Web.UI.Page

    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1, gikbn2, gikbn3 As Integer
    Private gskbn1, gskbn2, gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct()
    ''' <summary>
    ''' Without Param in the session, the user is sent to the login page with mode=timeout, and
    ''' Redirect stops the page there.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dbif As OdbcDbIf
        Dim dts As DataSet
        Dim rptds As ReportDataSource

        '	ページロード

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

        ' Five zero-padded parts joined into 17 characters; a gdiv of 3 adds "03" at the end.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'パス指定'
        Dim sPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        dbif = New OdbcDbIf
        dts = New DataSet("DataSet1")
        rptds = New ReportDataSource

        Dim SelectSql As String

        SelectSql = Sql_Select_Set()

        Try
            dbif.Connect("kokuho", "kokuho", "kokuho", -1)

            dts = dbif.ExecuteSql3(SelectSql, -1)


            ' Clearing the viewer first keeps data sources from a previous definition out of the
            ' render.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = sPath & "JB5B印.rdlc"

            ' This must equal the dataset name inside JB5B印.rdlc, or the report finds no data.
            rptds.Name = "DataSet1"
            rptds.Value = dts.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rptds)

            Dim ret As Byte() = ReportViewer1.LocalReport.Render("PDF")

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(ret)
            ' Ending the response throws ThreadAbortException; the matching Catch ignores it and
            ' Finally still runs.
            Response.End()

            dts.Dispose()
            rptds = Nothing

        Catch ex As Threading.ThreadAbortException
            '何もしない
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' The disconnect happens whether rendering succeeded, aborted or failed.
            dbif.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the SELECT as one string from the page fields; this variant reads only four tb2
    ''' columns.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        '共通SQL条件設定関数

        Dim strsql As String = ""

        strsql = "select "
        ''''TB1''JB050
        strsql += " tb1.NENDO as tb1_NENDO"
        strsql += ",tb1.TCD as tb1_TCD"
        strsql += ",tb1.JB0002 as tb1_JB0002"
        strsql += ",tb1.JB0011 as tb1_JB0011"
        strsql += ",tb1.JB0012 as tb1_JB0012"
        strsql += ",tb1.JB0013 as tb1_JB0013"
        strsql += ",tb1.JB0010 as tb1_JB0010"
        strsql += ",tb1.JB0014 as tb1_JB0014"
        ''''TB2''JB0510
        strsql += ",tb2.JB0911 as tb2_JB0911"
        strsql += ",tb2.JB0912 as tb2_JB0912"
        strsql += ",tb2.JB0913 as tb2_JB0913"
        strsql += ",tb2.JB0914 as tb2_JB0914"
        ''年号
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strsql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        ''''保険者ﾏｽﾀ
        strsql += ", hm1.TNM as hm1_TNM"
        strsql += ", hm1.HNM as hm1_HNM"
        strsql += ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd if it is above zero, otherwise hcd, printed as three digits, so 45 gives
        ' "045".
        strsql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '''状況県F
        strsql += ", jm1.印刷F as jm1_印刷F"
        strsql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        '''元号ﾏｽﾀ
        strsql += ", gm1.GENGO as gm1_GENGO"
        strsql += ", gm1.SDATE as gm1_SDATE"
        strsql += ", gm2.GENGO as gm2_GENGO"
        strsql += ", gm2.SDATE as gm2_SDATE"
        strsql += ", gm3.GENGO as gm3_GENGO"
        strsql += ", gm3.SDATE as gm3_SDATE"
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 0, 999 or 1 to 299 goes back three months from gﾈﾝｹﾞﾂ; any other value,
        ' such as 400, goes back two.
        Dim 支払月 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or _
                                 gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                                 DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' 支払月 is written in the culture's default date form here, but in yyyyMMdd form for gm3.
        strsql += ",'" & 支払月 & "' as stuki"

        ' Each tb1 row is paired with every tb2 row sharing NENDO and TCD; unmatched tb1 rows are
        ' left out.
        strsql += " from JB05111 as tb1"
        strsql += " inner join JB05112 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strsql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over all listed columns acts like DISTINCT, and the join keeps only HCD 000
        ' with DIV 'J'.
        strsql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strsql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Each GENGO join finds the row whose SDATE to EDATE span holds the date, for gﾈﾝﾄﾞ,
        ' gﾈﾝｹﾞﾂ and 支払月 respectively.
        strsql += " left join GENGO as gm3 on gm3.SDATE <= '" & 支払月.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & 支払月.ToString("yyyyMMdd") & "'"
        ' gﾈﾝﾄﾞ is quoted using the default date conversion, while TCD is compared as a bare
        ' number.
        strsql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql += " ORDER BY "
        strsql += " tb1.NENDO ASC"
        strsql += ",tb1.TCD ASC"
        strsql += ",tb1.JB0002 ASC"

        strsql += ";"

        Return strsql
    End Function
    ''' <summary>
    ''' Reports an error by writing a script alert into the page output instead of raising it.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        Dim sMsgBoxText As String
        sMsgBoxText = "<script language=javascript>"
        ' Each message is JavaScript-encoded so that quotes in it cannot close the alert string.
        sMsgBoxText += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        sMsgBoxText += "<" & "/script>"
        Response.Write(sMsgBoxText)
    End Sub
End Class
