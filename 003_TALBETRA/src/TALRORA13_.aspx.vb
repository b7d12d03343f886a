' Builds one report as a PDF on page load and streams it back as the whole response. Page_Load
' copies the session's Param_Struct into the page fields and then calls Sql_Select_Set, which
' reads those fields, so the copy must come first. The query runs through OdbcDbIf, and the first
' result table feeds TALRORA13印.rdlc, which is rendered to PDF. Any other failure is shown as a
' browser alert through JMsgBox, and the connection is closed on every path.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms


Partial Public Class TALRORA13印
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Filled from the session in Page_Load on every request; Sql_Select_Set and gchkkey read these
    ''' copies rather than pm.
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
    Private gchkkey As String
    Private gupdchk(8) As String

    ''' <summary>
    ''' Used by Sql_Select_Set for GetWareki; pm is replaced by the session copy in Page_Load.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'セッションチェック
        If Session.Item("Param") Is Nothing Then
            ' Response.Redirect ends the response here, so a missing session never reaches the
            ' field copies or the query.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session.Item("Param"), ClsCommon.Param_Struct)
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

        ' Fixed-width key: gﾈﾝﾄﾞ year 2020, gﾈﾝｹﾞﾂ March 2021, TCD 5, HCD 12 and div 1 give
        ' "2020"+"202103"+"05"+"012"+"01" = "20202021030501201".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical application root with a trailing slash, so the report file name can be appended
        ' directly.
        Dim filepath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim OraDb As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim Rds As New Microsoft.Reporting.WebForms.ReportDataSource

        Dim strSql As String

        ' The SQL is built before connecting, so it reflects the fields just copied from the
        ' session.
        strSql = Sql_Select_Set()

        Try
            OraDb.Connect("kokuho", "kokuho", "<db-password>", -1)

            ' ds is replaced by the returned DataSet; only its first table is bound to the report.
            ds = OraDb.ExecuteSql3(strSql, -1)

            ' Reset clears any earlier report definition and data sources before the path and
            ' source are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = filepath & "TALRORA13印.rdlc"

            ' Must match the dataset name defined in TALRORA13印.rdlc, or rendering fails for the
            ' missing data source.
            Rds.Name = "DataSet1"
            ' The DataTable's column names are the aliases from Sql_Select_Set, and the report's
            ' fields must match them.
            Rds.Value = ds.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(Rds)

            ' The whole PDF is rendered into memory before anything is written.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF")
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException; the handler below catches it so the normal
            ' end of the response is not reported as an error alert.
            Response.End()

            ds.Dispose()
            Rds = Nothing

        Catch ex As Threading.ThreadAbortException
            '動かないように
        Catch ex As Exception
            ' On failure, the alert script becomes the response body in place of the PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, on error and after the abort raised by Response.End.
            OraDb.Disconnect()
        End Try

    End Sub


    ''' <summary>
    ''' Returns one SQL string with the page fields concatenated in as literals. The where clause
    ''' keeps rows whose NENDO equals gﾈﾝﾄﾞ's default string form and whose TCD matches. HCD must
    ''' also equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ when gikbn1 is 0, or the insurer's SEL must be 1 when gikbn1 is 1,
    ''' so any other gikbn1 value returns no rows. Only HCD values 1 through 887 are kept, ordered
    ''' by HCD.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""
        'select
        strSQL = "select "

        ' The J columns run in groups of three suffixes (1, 2, 3) for each of 8 middle digits,
        ' across leading digits 1 through 7. Each is aliased with a tb1_ prefix.
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J1011 as tb1_J1011"
        strSQL &= ",tb1.J1012 as tb1_J1012"
        strSQL &= ",tb1.J1013 as tb1_J1013"
        strSQL &= ",tb1.J1021 as tb1_J1021"
        strSQL &= ",tb1.J1022 as tb1_J1022"
        strSQL &= ",tb1.J1023 as tb1_J1023"
        strSQL &= ",tb1.J1031 as tb1_J1031"
        strSQL &= ",tb1.J1032 as tb1_J1032"
        strSQL &= ",tb1.J1033 as tb1_J1033"
        strSQL &= ",tb1.J1041 as tb1_J1041"
        strSQL &= ",tb1.J1042 as tb1_J1042"
        strSQL &= ",tb1.J1043 as tb1_J1043"
        strSQL &= ",tb1.J1051 as tb1_J1051"
        strSQL &= ",tb1.J1052 as tb1_J1052"
        strSQL &= ",tb1.J1053 as tb1_J1053"
        strSQL &= ",tb1.J1061 as tb1_J1061"
        strSQL &= ",tb1.J1062 as tb1_J1062"
        strSQL &= ",tb1.J1063 as tb1_J1063"
        strSQL &= ",tb1.J1071 as tb1_J1071"
        strSQL &= ",tb1.J1072 as tb1_J1072"
        strSQL &= ",tb1.J1073 as tb1_J1073"
        strSQL &= ",tb1.J1081 as tb1_J1081"
        strSQL &= ",tb1.J1082 as tb1_J1082"
        strSQL &= ",tb1.J1083 as tb1_J1083"
        strSQL &= ",tb1.J2011 as tb1_J2011"
        strSQL &= ",tb1.J2012 as tb1_J2012"
        strSQL &= ",tb1.J2013 as tb1_J2013"
        strSQL &= ",tb1.J2021 as tb1_J2021"
        strSQL &= ",tb1.J2022 as tb1_J2022"
        strSQL &= ",tb1.J2023 as tb1_J2023"
        strSQL &= ",tb1.J2031 as tb1_J2031"
        strSQL &= ",tb1.J2032 as tb1_J2032"
        strSQL &= ",tb1.J2033 as tb1_J2033"
        strSQL &= ",tb1.J2041 as tb1_J2041"
        strSQL &= ",tb1.J2042 as tb1_J2042"
        strSQL &= ",tb1.J2043 as tb1_J2043"
        strSQL &= ",tb1.J2051 as tb1_J2051"
        strSQL &= ",tb1.J2052 as tb1_J2052"
        strSQL &= ",tb1.J2053 as tb1_J2053"
        strSQL &= ",tb1.J2061 as tb1_J2061"
        strSQL &= ",tb1.J2062 as tb1_J2062"
        strSQL &= ",tb1.J2063 as tb1_J2063"
        strSQL &= ",tb1.J2071 as tb1_J2071"
        strSQL &= ",tb1.J2072 as tb1_J2072"
        strSQL &= ",tb1.J2073 as tb1_J2073"
        strSQL &= ",tb1.J2081 as tb1_J2081"
        strSQL &= ",tb1.J2082 as tb1_J2082"
        strSQL &= ",tb1.J2083 as tb1_J2083"
        strSQL &= ",tb1.J3011 as tb1_J3011"
        strSQL &= ",tb1.J3012 as tb1_J3012"
        strSQL &= ",tb1.J3013 as tb1_J3013"
        strSQL &= ",tb1.J3021 as tb1_J3021"
        strSQL &= ",tb1.J3022 as tb1_J3022"
        strSQL &= ",tb1.J3023 as tb1_J3023"
        strSQL &= ",tb1.J3031 as tb1_J3031"
        strSQL &= ",tb1.J3032 as tb1_J3032"
        strSQL &= ",tb1.J3033 as tb1_J3033"
        strSQL &= ",tb1.J3041 as tb1_J3041"
        strSQL &= ",tb1.J3042 as tb1_J3042"
        strSQL &= ",tb1.J3043 as tb1_J3043"
        strSQL &= ",tb1.J3051 as tb1_J3051"
        strSQL &= ",tb1.J3052 as tb1_J3052"
        strSQL &= ",tb1.J3053 as tb1_J3053"
        strSQL &= ",tb1.J3061 as tb1_J3061"
        strSQL &= ",tb1.J3062 as tb1_J3062"
        strSQL &= ",tb1.J3063 as tb1_J3063"
        strSQL &= ",tb1.J3071 as tb1_J3071"
        strSQL &= ",tb1.J3072 as tb1_J3072"
        strSQL &= ",tb1.J3073 as tb1_J3073"
        strSQL &= ",tb1.J3081 as tb1_J3081"
        strSQL &= ",tb1.J3082 as tb1_J3082"
        strSQL &= ",tb1.J3083 as tb1_J3083"
        strSQL &= ",tb1.J4011 as tb1_J4011"
        strSQL &= ",tb1.J4012 as tb1_J4012"
        strSQL &= ",tb1.J4013 as tb1_J4013"
        strSQL &= ",tb1.J4021 as tb1_J4021"
        strSQL &= ",tb1.J4022 as tb1_J4022"
        strSQL &= ",tb1.J4023 as tb1_J4023"
        strSQL &= ",tb1.J4031 as tb1_J4031"
        strSQL &= ",tb1.J4032 as tb1_J4032"
        strSQL &= ",tb1.J4033 as tb1_J4033"
        strSQL &= ",tb1.J4041 as tb1_J4041"
        strSQL &= ",tb1.J4042 as tb1_J4042"
        strSQL &= ",tb1.J4043 as tb1_J4043"
        strSQL &= ",tb1.J4051 as tb1_J4051"
        strSQL &= ",tb1.J4052 as tb1_J4052"
        strSQL &= ",tb1.J4053 as tb1_J4053"
        strSQL &= ",tb1.J4061 as tb1_J4061"
        strSQL &= ",tb1.J4062 as tb1_J4062"
        strSQL &= ",tb1.J4063 as tb1_J4063"
        strSQL &= ",tb1.J4071 as tb1_J4071"
        strSQL &= ",tb1.J4072 as tb1_J4072"
        strSQL &= ",tb1.J4073 as tb1_J4073"
        strSQL &= ",tb1.J4081 as tb1_J4081"
        strSQL &= ",tb1.J4082 as tb1_J4082"
        strSQL &= ",tb1.J4083 as tb1_J4083"
        strSQL &= ",tb1.J5011 as tb1_J5011"
        strSQL &= ",tb1.J5012 as tb1_J5012"
        strSQL &= ",tb1.J5013 as tb1_J5013"
        strSQL &= ",tb1.J5021 as tb1_J5021"
        strSQL &= ",tb1.J5022 as tb1_J5022"
        strSQL &= ",tb1.J5023 as tb1_J5023"
        strSQL &= ",tb1.J5031 as tb1_J5031"
        strSQL &= ",tb1.J5032 as tb1_J5032"
        strSQL &= ",tb1.J5033 as tb1_J5033"
        strSQL &= ",tb1.J5041 as tb1_J5041"
        strSQL &= ",tb1.J5042 as tb1_J5042"
        strSQL &= ",tb1.J5043 as tb1_J5043"
        strSQL &= ",tb1.J5051 as tb1_J5051"
        strSQL &= ",tb1.J5052 as tb1_J5052"
        strSQL &= ",tb1.J5053 as tb1_J5053"
        strSQL &= ",tb1.J5061 as tb1_J5061"
        strSQL &= ",tb1.J5062 as tb1_J5062"
        strSQL &= ",tb1.J5063 as tb1_J5063"
        strSQL &= ",tb1.J5071 as tb1_J5071"
        strSQL &= ",tb1.J5072 as tb1_J5072"
        strSQL &= ",tb1.J5073 as tb1_J5073"
        strSQL &= ",tb1.J5081 as tb1_J5081"
        strSQL &= ",tb1.J5082 as tb1_J5082"
        strSQL &= ",tb1.J5083 as tb1_J5083"
        strSQL &= ",tb1.J6011 as tb1_J6011"
        strSQL &= ",tb1.J6012 as tb1_J6012"
        strSQL &= ",tb1.J6013 as tb1_J6013"
        strSQL &= ",tb1.J6021 as tb1_J6021"
        strSQL &= ",tb1.J6022 as tb1_J6022"
        strSQL &= ",tb1.J6023 as tb1_J6023"
        strSQL &= ",tb1.J6031 as tb1_J6031"
        strSQL &= ",tb1.J6032 as tb1_J6032"
        strSQL &= ",tb1.J6033 as tb1_J6033"
        strSQL &= ",tb1.J6041 as tb1_J6041"
        strSQL &= ",tb1.J6042 as tb1_J6042"
        strSQL &= ",tb1.J6043 as tb1_J6043"
        strSQL &= ",tb1.J6051 as tb1_J6051"
        strSQL &= ",tb1.J6052 as tb1_J6052"
        strSQL &= ",tb1.J6053 as tb1_J6053"
        strSQL &= ",tb1.J6061 as tb1_J6061"
        strSQL &= ",tb1.J6062 as tb1_J6062"
        strSQL &= ",tb1.J6063 as tb1_J6063"
        strSQL &= ",tb1.J6071 as tb1_J6071"
        strSQL &= ",tb1.J6072 as tb1_J6072"
        strSQL &= ",tb1.J6073 as tb1_J6073"
        strSQL &= ",tb1.J6081 as tb1_J6081"
        strSQL &= ",tb1.J6082 as tb1_J6082"
        strSQL &= ",tb1.J6083 as tb1_J6083"
        ' The J7 columns are listed in a different order from the groups above, so column position
        ' in the table differs; lookup by alias name is unaffected.
        strSQL &= ",tb1.J7021 as tb1_J7021"
        strSQL &= ",tb1.J7011 as tb1_J7011"
        strSQL &= ",tb1.J7031 as tb1_J7031"
        strSQL &= ",tb1.J7041 as tb1_J7041"
        strSQL &= ",tb1.J7051 as tb1_J7051"
        strSQL &= ",tb1.J7061 as tb1_J7061"
        strSQL &= ",tb1.J7071 as tb1_J7071"
        strSQL &= ",tb1.J7081 as tb1_J7081"
        strSQL &= ",tb1.J7082 as tb1_J7082"
        strSQL &= ",tb1.J7072 as tb1_J7072"
        strSQL &= ",tb1.J7062 as tb1_J7062"
        strSQL &= ",tb1.J7052 as tb1_J7052"
        strSQL &= ",tb1.J7042 as tb1_J7042"
        strSQL &= ",tb1.J7032 as tb1_J7032"
        strSQL &= ",tb1.J7022 as tb1_J7022"
        strSQL &= ",tb1.J7012 as tb1_J7012"
        strSQL &= ",tb1.J7013 as tb1_J7013"
        strSQL &= ",tb1.J7023 as tb1_J7023"
        strSQL &= ",tb1.J7033 as tb1_J7033"
        strSQL &= ",tb1.J7053 as tb1_J7053"
        strSQL &= ",tb1.J7043 as tb1_J7043"
        strSQL &= ",tb1.J7063 as tb1_J7063"
        strSQL &= ",tb1.J7073 as tb1_J7073"
        strSQL &= ",tb1.J7083 as tb1_J7083"
        ' Four constant columns give GetWareki for gﾈﾝﾄﾞ two years back, one year back, the same
        ' year and one year ahead, with spaces removed. They repeat on every row.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive, or hcd otherwise, as three zero-padded digits with no
        ' leading blank: oldhcd 7 gives '007', and oldhcd 0 with hcd 45 gives '045'.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as HH24:MI:SS text.
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the GENGO rows whose date range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and dtStuki
        ' respectively.
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so insurer numbers 1–299, 0 or 999 take gﾈﾝｹﾞﾂ minus three
        ' months, and all others minus two. For June 2021, HCD 12 gives March 2021 and HCD 500
        ' gives April 2021.
        Dim dtStuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' This literal uses the Date's default string conversion, unlike the yyyyMMdd form used in
        ' the GENGO joins.
        strSQL &= ",'" & dtStuki & "' as stuki"
        'from
        strSQL &= " from JISNC13 as tb1"
        ' The left joins keep every JISNC13 row even when a master row is absent; the joined
        ' columns are then null.
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouping works as a distinct list. If 状況F holds several distinct print or check
        ' combinations for one key with DIV 'J', the JISNC13 row appears once per combination.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Both ends of the range are inclusive, compared against the date written as a yyyyMMdd
        ' string.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & dtStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtStuki.ToString("yyyyMMdd") & "'"
        'where
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
        "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
        "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & _
        "  and  tb1.HCD between 001 and 887"
        'order by
        strSQL &= " order by tb1.hcd"
        'end
        strSQL &= ";"

        ' The statement ends with a semicolon, and this string is passed unchanged to ExecuteSql3.
        Return strSQL
    End Function


    'エラーメッセージを表示
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Both messages go through JavaScriptStringEncode, so quotes or line breaks in them stay
        ' inside the alert string. The "\n" between them reaches the browser as a backslash-n
        ' escape and shows as a line break.
        Dim strScript As String = "<script language=javascript>"
        strScript += "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        strScript += "<" & "/script>"
        ' The script is written straight into the response at the point of the call.
        Response.Write(strScript)

    End Sub

End Class
