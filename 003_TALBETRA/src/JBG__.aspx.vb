' Produces a PDF report from one database query. Page_Load copies the session's parameter struct
' into fields, and Sql_Select_Set reads those fields to build a single SELECT. It takes JBNG rows
' for the fiscal year and prefecture with insurer code 999, and joins master and era tables to
' them. The first result table is bound to the local report JBG公印.rdlc, rendered as PDF and
' written as the whole response. Any failure other than the end of the response is shown to the
' browser as a JavaScript alert by JMsgBox.
Imports System
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports System.Web

Partial Public Class JBG公印
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Filled from the session in Page_Load before any query is built, because Sql_Select_Set reads
    ''' these fields directly.
    ''' </summary>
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
    ''' <summary>
    ''' Composite key of fiscal year, month, prefecture, insurer and division, built in Page_Load.
    ''' </summary>
    Private gchkkey As String
    Private gupdchk(8) As String

    ''' <summary>
    ''' cm supplies GetWareki for the era-year text columns, and pm is replaced by the session's
    ''' struct on each load.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without the session parameters there is nothing to query, so the user is sent back to
        ' the login page in timeout mode.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                         'ﾕｰｻﾞｰID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ     '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ               '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ          '年月（抽出したい月）
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ            '年度（抽出したい年度）
        gdiv = pm.gdiv                       '集計区分   0:共同　　１：個別
        gmenu = pm.gmenu                     'メニュー選択
        gikbn1 = pm.gikbn1                   'グラフ項目1
        gikbn2 = pm.gikbn2                   'グラフ項目2
        gikbn3 = pm.gikbn3                   'グラフ項目3
        gskbn1 = pm.gskbn1                   'グラフ項目名1
        gskbn2 = pm.gskbn2                   'グラフ項目名2
        gskbn3 = pm.gskbn3                   'グラフ項目名3

        ' Example: fiscal year 2020-04-01, month 2020-06-01, prefecture 13, insurer 5, division 1
        ' gives "2020" & "202006" & "13" & "005" & "01" = "20202020061300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        
        '----- 抽出SQLの設定  start ---------------------------------------------

        Dim strRptPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim cnDB As New OdbcDbIf

        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource
        Dim strSQL As String

        ' Built before connecting, so the SQL text reflects the fields set above.
        strSQL = Sql_Select_Set()

        Try

            cnDB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only Tables(0) of the returned DataSet reaches the report.
            ds = cnDB.ExecuteSql3(strSQL, -1)

            ' Reset clears the previous report definition, so the data source below is not added
            ' twice.
            Me.ReportViewer1.Reset()
            Me.ReportViewer1.LocalReport.ReportPath = strRptPath + "JBG公印.rdlc"

            ' ReportViewer matches the data source by name, so this must equal the dataset name
            ' used inside the rdlc.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(rds)
            ' Render with the "PDF" format gives the whole document as one byte array, and the
            ' Nothing arguments leave device info and the output values unused.
            Dim Bytes As Byte() = _
                ReportViewer1.LocalReport.Render("PDF", Nothing _
                    , Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(Bytes)
            ' Response.End raises ThreadAbortException, so the two lines after it do not run on
            ' success, and the empty Catch below keeps that from being shown as an error.
            Response.End()


            ds.Dispose()
            rds = Nothing
        Catch tx As Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure becomes a browser alert that names the method.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, failure and the abort raised by Response.End.
            cnDB.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SQL statement, with every parameter written into the text as a literal.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sRtn As String = ""
        sRtn = "select "
        sRtn += " tb1.NENDO as tb1_NENDO"
        sRtn += ",tb1.TCD as tb1_TCD"
        sRtn += ",tb1.JB0071 as tb1_JB0071"
        sRtn += ",tb1.JB0072 as tb1_JB0072"
        sRtn += ",tb1.JB0073 as tb1_JB0073"
        sRtn += ",tb1.JB0075 as tb1_JB0075"
        sRtn += ",tb1.JB0082 as tb1_JB0082"
        sRtn += ",tb1.JB0083 as tb1_JB0083"
        sRtn += ",tb1.JB0085 as tb1_JB0085"
        sRtn += ",tb1.JB0091 as tb1_JB0091"
        sRtn += ",tb1.JB0092 as tb1_JB0092"
        sRtn += ",tb1.JB0093 as tb1_JB0093"
        sRtn += ",tb1.JB0095 as tb1_JB0095"
        sRtn += ",tb1.JB0101 as tb1_JB0101"
        sRtn += ",tb1.JB0102 as tb1_JB0102"
        sRtn += ",tb1.JB0103 as tb1_JB0103"
        sRtn += ",tb1.JB0105 as tb1_JB0105"
        sRtn += ",tb1.JB0111 as tb1_JB0111"
        sRtn += ",tb1.JB0112 as tb1_JB0112"
        sRtn += ",tb1.JB0113 as tb1_JB0113"
        sRtn += ",tb1.JB0115 as tb1_JB0115"
        sRtn += ",tb1.JB0011 as tb1_JB0011"
        sRtn += ",tb1.JB0012 as tb1_JB0012"
        sRtn += ",tb1.JB0013 as tb1_JB0013"
        sRtn += ",tb1.JB0014 as tb1_JB0014"
        sRtn += ",tb1.JB0015 as tb1_JB0015"
        sRtn += ",tb1.JB0021 as tb1_JB0021"
        sRtn += ",tb1.JB0022 as tb1_JB0022"
        sRtn += ",tb1.JB0023 as tb1_JB0023"
        sRtn += ",tb1.JB0024 as tb1_JB0024"
        sRtn += ",tb1.JB0025 as tb1_JB0025"
        sRtn += ",tb1.JB0031 as tb1_JB0031"
        sRtn += ",tb1.JB0032 as tb1_JB0032"
        sRtn += ",tb1.JB0033 as tb1_JB0033"
        sRtn += ",tb1.JB0034 as tb1_JB0034"
        sRtn += ",tb1.JB0035 as tb1_JB0035"
        sRtn += ",tb1.JB0041 as tb1_JB0041"
        sRtn += ",tb1.JB0042 as tb1_JB0042"
        sRtn += ",tb1.JB0043 as tb1_JB0043"
        sRtn += ",tb1.JB0044 as tb1_JB0044"
        sRtn += ",tb1.JB0045 as tb1_JB0045"
        sRtn += ",tb1.JB0051 as tb1_JB0051"
        sRtn += ",tb1.JB0052 as tb1_JB0052"
        sRtn += ",tb1.JB0053 as tb1_JB0053"
        sRtn += ",tb1.JB0054 as tb1_JB0054"
        sRtn += ",tb1.JB0055 as tb1_JB0055"
        sRtn += ",tb1.JB0061 as tb1_JB0061"
        sRtn += ",tb1.JB0062 as tb1_JB0062"
        sRtn += ",tb1.JB0063 as tb1_JB0063"
        sRtn += ",tb1.JB0064 as tb1_JB0064"
        sRtn += ",tb1.JB0065 as tb1_JB0065"
        sRtn += ",tb1.HCD as tb1_HCD"
        sRtn += ",tb1.JB0121 as tb1_JB0121"
        sRtn += ",tb1.JB0122 as tb1_JB0122"
        sRtn += ",tb1.JB0123 as tb1_JB0123"
        sRtn += ",tb1.JB0125 as tb1_JB0125"
        sRtn += ",tb1.JB0131 as tb1_JB0131"
        sRtn += ",tb1.JB0132 as tb1_JB0132"
        sRtn += ",tb1.JB0133 as tb1_JB0133"
        sRtn += ",tb1.JB0135 as tb1_JB0135"
        ' Constant columns give the report era-style year labels for the fiscal year and for one
        ' to five years before and after it, with spaces removed. Wareki3 is the label for the
        ' fiscal year plus three years.
        sRtn += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sRtn += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sRtn += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sRtn += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sRtn += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sRtn += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        sRtn += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sRtn += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sRtn += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sRtn += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sRtn += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        sRtn += ", hm1.TNM as hm1_TNM"
        sRtn += ", hm1.HNM as hm1_HNM"
        sRtn += ", tm1.TNM as tm1_TNM"
        ' Prefers the old insurer code when it is positive and pads the code to three digits, so
        ' old code 0 and code 7 gives "007".
        sRtn += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' gm1, gm2 and gm3 are the era rows in force at the fiscal year, the month and the date
        ' stuki.
        sRtn += ", gm1.GENGO as gm1_GENGO"
        sRtn += ", gm1.SDATE as gm1_SDATE"
        sRtn += ", gm2.GENGO as gm2_GENGO"
        sRtn += ", gm2.SDATE as gm2_SDATE"
        sRtn += ", gm3.GENGO as gm3_GENGO"
        sRtn += ", gm3.SDATE as gm3_SDATE"
        Dim dtm As Date

        ' And binds tighter than Or, so insurer codes 1–299, 0 or 999 go back three months and
        ' others go back two. Month 2020-06-01 with insurer 150 gives 2020-03-01, and with insurer
        ' 300 gives 2020-04-01.
        dtm = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is written in Date's default string form, unlike the yyyyMMdd form used in the
        ' GENGO joins.
        sRtn += ",'" & dtm & "' as stuki"

        sRtn += " from JBNG as tb1"
        sRtn += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sRtn += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' An era row matches when its SDATE..EDATE range covers the date as an eight-digit
        ' yyyyMMdd string.
        sRtn += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sRtn += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sRtn += " left join GENGO as gm3 on gm3.SDATE <= '" & dtm.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtm.ToString("yyyyMMdd") & "'"
        ' The rows are fixed to the session's prefecture and to insurer code 999, whatever insurer
        ' code the session holds.
        sRtn += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sRtn += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sRtn += " and  tb1.HCD = 999"
        sRtn += " ORDER BY tb1.hcd "
        sRtn += ";"


        Return sRtn

    End Function

    ''' <summary>
    ''' JavaScriptStringEncode escapes quotes and line breaks, so each message stays inside the
    ''' alert's string literal, and "\n" puts the two parts on separate lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim Msg As String
        Msg = "<script language=javascript>"
        Msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        Msg += "<" & "/script>"
        Response.Write(Msg)
    End Sub
End Class
