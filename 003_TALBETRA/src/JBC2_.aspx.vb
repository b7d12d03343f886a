' Builds a PDF report for one year, prefecture number and insurer number taken from the session
' parameter block. Page_Load copies those session values into page fields, and Sql_Select_Set
' turns them into a single SELECT statement. The result rows are bound to the local report
' JBC2印.rdlc, rendered as PDF and written straight to the response. JMsgBox shows any other error
' as a browser alert.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

Public Class JBC2印

    Inherits System.Web.UI.Page

    Dim guserid As String

    ''' <summary>
    ''' These fields are refilled from the session struct on every load, so they hold no state
    ''' between requests.
    ''' </summary>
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


        '-------------------------------------------------------
        'キーエラー
        '-------------------------------------------------------
        If IsNothing(Session("Param")) = True Then
            ' Without the session block there is nothing to query. Response.Redirect ends the
            ' request here, so the copies below never run on a null struct.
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

        ' Fixed-width key: a four-digit year, a six-digit year-month, then zero-padded numbers.
        ' For example, prefecture 5, insurer 7 and div 3 give "05", "007" and "03", so the key is
        ' 17 characters long.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
                 gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                 gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
                 gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
                 gdiv.ToString("d2")

        Dim path As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim odbc As New OdbcDbIf
        Dim ds As New System.Data.DataSet("DataSet1")
        Dim report_ds As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim strsql As String


        strsql = Sql_Select_Set()

        Try
            odbc.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)
            ' Only the first table of the returned DataSet is bound to the report.
            ds = odbc.ExecuteSql3(strsql, -1)

            ' The viewer is reset before the path and data source are set, so it keeps no earlier
            ' report definition or data source.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = path + "JBC2印.rdlc"

            ' This name must match the dataset name inside the RDLC file, or the report finds no
            ' data.
            report_ds.Name = "DataSet1"
            report_ds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(report_ds)

            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streams As String() = Nothing
            Dim warnings As Warning() = Nothing
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streams, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException to stop the page. The first Catch swallows
            ' it so this normal ending is not shown as an error. Finally still closes the
            ' connection.
            Response.End()

            ds.Dispose()
            report_ds = Nothing

        Catch thread_ex As Threading.ThreadAbortException
            'Do Nothing

        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)

        Finally
            odbc.Disconnect()
        End Try

    End Sub


    Private Function Sql_Select_Set() As String
        Dim sql As String = ""

        sql = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.JB0031 as tb1_JB0031"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.JB0032 as tb1_JB0032"
        sql += ",tb1.JB0033 as tb1_JB0033"
        sql += ",tb1.JB0034 as tb1_JB0034"
        sql += ",tb1.JB0035 as tb1_JB0035"
        sql += ",tb1.JB0041 as tb1_JB0041"
        sql += ",tb1.JB0042 as tb1_JB0042"
        sql += ",tb1.JB0043 as tb1_JB0043"
        sql += ",tb1.JB0044 as tb1_JB0044"
        sql += ",tb1.JB0045 as tb1_JB0045"
        sql += ",tb1.JB0051 as tb1_JB0051"
        sql += ",tb1.JB0052 as tb1_JB0052"
        sql += ",tb1.JB0053 as tb1_JB0053"
        sql += ",tb1.JB0054 as tb1_JB0054"
        sql += ",tb1.JB0055 as tb1_JB0055"
        sql += ",tb1.JB0011 as tb1_JB0011"
        sql += ",tb1.JB0012 as tb1_JB0012"
        sql += ",tb1.JB0013 as tb1_JB0013"
        sql += ",tb1.JB0014 as tb1_JB0014"
        sql += ",tb1.JB0015 as tb1_JB0015"
        sql += ",tb1.JB0021 as tb1_JB0021"
        sql += ",tb1.JB0022 as tb1_JB0022"
        sql += ",tb1.JB0023 as tb1_JB0023"
        sql += ",tb1.JB0024 as tb1_JB0024"
        sql += ",tb1.JB0025 as tb1_JB0025"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.DIV as tb1_DIV"
        '-------------------------------------------------------
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        sql += ",'" + cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"

        '-------------------------------------------------------
        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        ' A positive old insurer code takes precedence over the current one, and either is shown
        ' as three digits. For example, oldhcd 0 with hcd 12 gives "012".
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql += ", jm1.印刷F as jm1_印刷F"
        sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"
        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"

        ' Insurer numbers 1–299, 0 and 999 move three months back from gﾈﾝｹﾞﾂ; every other number
        ' moves two. For example, 150 goes back three months and 300 goes back two.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 _
                                        , DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sql += ",'" & stuki & "' as stuki"


        '-------------------------------------------------------
        sql += " from JBNC2 as tb1"

        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column keeps one row per distinct status combination. The
        ' join matches on year and prefecture only, and takes just the rows with HCD 000 and DIV
        ' 'J'.
        sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        ' Each GENGO join picks the row whose SDATE–EDATE range contains the given date. The dates
        ' are compared as yyyyMMdd strings, so this only works if those columns use the same
        ' format.
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        sql += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        sql += " left join GENGO as gm3 on gm3.SDATE <= '" + stuki.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + stuki.ToString("yyyyMMdd") + "'"
        '-------------------------------------------------------
        sql += "  where tb1.NENDO =  '" + CStr(gﾈﾝﾄﾞ) + "' " _
             + " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             + " and tb1.HCD = " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' Rows come back in DIV order for the report.
        sql += " ORDER BY  tb1.DIV ASC"
        sql += ";"

        Return sql

    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim msg As String = "<script language=javascript>"
        ' Both texts are escaped for a JavaScript string literal, and "\n" puts the method name
        ' and the message on separate lines of the alert.
        msg += "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        msg += "<" & "/script>"
        Response.Write(msg)
    End Sub

End Class
