' Turns the parameters held in the session into a PDF report. Page_Load first copies the session's
' Param_Struct into the page fields. It then calls Sql_Select_Set, which reads those fields to
' build one query, so the copying must come before it. The query runs through OdbcDbIf, and the
' first result table is bound to the local RDLC report. The report is rendered to PDF and written
' straight into the response. If no session parameters exist the user is redirected to the login
' page, and any other failure is reported through JMsgBox as a browser alert.
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Data.Odbc


Public Class JT022印61

    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Per-request copies of the Param_Struct values, filled at the start of Page_Load;
    ''' Sql_Select_Set reads gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and gikbn1 from here.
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
    ''' <summary>
    ''' In VB the bound 8 gives nine elements, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' This default instance is replaced by the session's Param_Struct whenever one exists.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Response.Redirect ends the response by raising ThreadAbortException, so the rest of
        ' Page_Load does not run when the session has expired.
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
        ' Concatenates zero-padded parts into one key: for example TCD 7, HCD 42 and gdiv 3 add
        ' "07", "042" and "03" after the year and year-month digits; "d2" and "d3" pad but never
        ' truncate, so a value of 100 still gives three digits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")     'S1123

        ' Physical folder of the application root; the RDLC file is expected directly inside it.
        Dim strreportPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim objDbIf As OdbcDbIf = New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim ObjReportDataSource As New ReportDataSource()
        ' The SQL text is built before connecting and depends on the fields set above, so it must
        ' stay after the copy from pm.
        Dim strSQL As String = Sql_Select_Set()


        Try
            ' Disconnect is called on both the success path and the error path, so every early
            ' exit added here must also close the connection.
            objDbIf.Connect("kokuho", "kokuho", "kokuho")
            ' Only Tables(0) of the returned DataSet is used by the report.
            ds = objDbIf.ExecuteSql3(strSQL)
            ' Reset clears any earlier report definition and data sources, so the one added below
            ' is the only source the report sees.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = strreportPath & "JT022印61.rdlc"

            ' This name must match the dataset name defined inside the RDLC, or rendering fails
            ' because the report's data is not found.
            ObjReportDataSource.Name = "DataSet1"          'DataSet   *.xsd
            ObjReportDataSource.Value = ds.Tables(0)   '取得データをセット

            'データセット反映
            ReportViewer1.LocalReport.DataSources.Add(ObjReportDataSource)
            ' Rendering happens while the connection is still open; the bytes are complete before
            ' anything is written to the response.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF")

            objDbIf.Disconnect()

            ds.Dispose()
            ObjReportDataSource = Nothing

            ' The PDF bytes are sent with no filename header, so the browser decides whether to
            ' show the file inline.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException, which the first Catch absorbs so that a
            ' successful render is not reported as an error.
            Response.End()

        Catch oExcept As System.Threading.ThreadAbortException               '補　190408
            ' Leaving quietly here covers both the Redirect and Response.End aborts.
            Exit Sub
        Catch ex As Exception
            ' The nested Try keeps a failing Disconnect from hiding the original exception
            ' message.
            Try
                objDbIf.Disconnect()
            Catch
            End Try
            ' The alert script is written into whatever response output exists at this point,
            ' because no PDF has been sent yet.
            JMsgBox("Page_Load", ex.Message)
        End Try
    End Sub
    '------------------------------------------------------------------------------
    '機能：選択条件でのデータ取得用SQL文の生成処理
    '引数：なし
    '戻値：sql_str     SQL文
    '備考：
    '------------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String

        ' Every column is aliased with its table alias as a prefix, such as tb1_TCD, so same-named
        ' columns from different tables stay distinct in the DataTable the RDLC binds to.
        Dim sql_str As String = ""

        sql_str = "select "
        sql_str += " tb1.TCD as tb1_TCD"
        sql_str += ",tb1.HCD as tb1_HCD"
        sql_str += ",tb1.J0012 as tb1_J0012"
        sql_str += ",tb1.J0011 as tb1_J0011"
        sql_str += ",tb1.J0021 as tb1_J0021"
        sql_str += ",tb1.J0051 as tb1_J0051"
        sql_str += ",tb1.J0071 as tb1_J0071"
        sql_str += ",tb1.J0081 as tb1_J0081"
        sql_str += ",tb1.J0013 as tb1_J0013"
        sql_str += ",tb1.J0014 as tb1_J0014"
        sql_str += ",tb1.J0017 as tb1_J0017"
        sql_str += ",tb1.J0023 as tb1_J0023"
        sql_str += ",tb1.J0024 as tb1_J0024"
        sql_str += ",tb1.J0027 as tb1_J0027"
        sql_str += ",tb1.J0052 as tb1_J0052"
        sql_str += ",tb1.J0053 as tb1_J0053"
        sql_str += ",tb1.J0054 as tb1_J0054"
        sql_str += ",tb1.J0057 as tb1_J0057"
        sql_str += ",tb1.J0072 as tb1_J0072"
        sql_str += ",tb1.J0073 as tb1_J0073"
        sql_str += ",tb1.J0074 as tb1_J0074"
        sql_str += ",tb1.J0077 as tb1_J0077"
        sql_str += ",tb1.J0082 as tb1_J0082"
        sql_str += ",tb1.J0083 as tb1_J0083"
        sql_str += ",tb1.J0084 as tb1_J0084"
        sql_str += ",tb1.J0087 as tb1_J0087"
        sql_str += ",tb1.J0301 as tb1_J0301"
        sql_str += ",tb1.J0302 as tb1_J0302"
        sql_str += ",tb1.J0303 as tb1_J0303"
        sql_str += ",tb1.J0304 as tb1_J0304"
        sql_str += ",tb1.J0307 as tb1_J0307"
        sql_str += ",tb1.STUKI as tb1_STUKI"
        sql_str += ",tb1.ETUKI as tb1_ETUKI"
        sql_str += ",tb1.J0031 as tb1_J0031"
        sql_str += ",tb1.J0041 as tb1_J0041"
        sql_str += ",tb1.J0032 as tb1_J0032"
        sql_str += ",tb1.J0042 as tb1_J0042"
        sql_str += ",tb1.J0033 as tb1_J0033"
        sql_str += ",tb1.J0043 as tb1_J0043"
        sql_str += ",tb1.J0034 as tb1_J0034"
        sql_str += ",tb1.J0044 as tb1_J0044"
        sql_str += ",tb1.J0037 as tb1_J0037"
        sql_str += ",tb1.J0047 as tb1_J0047"
        sql_str += ",tb1.J1261 as tb1_J1261"
        sql_str += ",tb1.J1262 as tb1_J1262"
        sql_str += ",tb1.J1263 as tb1_J1263"
        sql_str += ",tb1.J1264 as tb1_J1264"
        sql_str += ",tb1.J1267 as tb1_J1267"
        sql_str += ",tb1.J1271 as tb1_J1271"
        sql_str += ",tb1.J1272 as tb1_J1272"
        sql_str += ",tb1.J1273 as tb1_J1273"
        sql_str += ",tb1.J1274 as tb1_J1274"
        sql_str += ",tb1.J1277 as tb1_J1277"
        sql_str += ",tb1.J1281 as tb1_J1281"
        sql_str += ",tb1.J1282 as tb1_J1282"
        sql_str += ",tb1.J1283 as tb1_J1283"
        sql_str += ",tb1.J1284 as tb1_J1284"
        sql_str += ",tb1.J1287 as tb1_J1287"
        sql_str += ",tb1.J1291 as tb1_J1291"
        sql_str += ",tb1.J1292 as tb1_J1292"
        sql_str += ",tb1.J1293 as tb1_J1293"
        sql_str += ",tb1.J1294 as tb1_J1294"
        sql_str += ",tb1.J1297 as tb1_J1297"
        sql_str += ",tb1.NENDO as tb1_NENDO"
        ' Columns from the second joined table, matched to tb1 on NENDO, TCD and HCD.
        sql_str += ",tb2.J0312 as tb2_J0312"
        sql_str += ",tb2.J0311 as tb2_J0311"
        sql_str += ",tb2.J0331 as tb2_J0331"
        sql_str += ",tb2.J0361 as tb2_J0361"
        sql_str += ",tb2.J0381 as tb2_J0381"
        sql_str += ",tb2.J0391 as tb2_J0391"
        sql_str += ",tb2.J0313 as tb2_J0313"
        sql_str += ",tb2.J0314 as tb2_J0314"
        sql_str += ",tb2.J0317 as tb2_J0317"
        sql_str += ",tb2.J0333 as tb2_J0333"
        sql_str += ",tb2.J0334 as tb2_J0334"
        sql_str += ",tb2.J0337 as tb2_J0337"
        sql_str += ",tb2.J0362 as tb2_J0362"
        sql_str += ",tb2.J0363 as tb2_J0363"
        sql_str += ",tb2.J0364 as tb2_J0364"
        sql_str += ",tb2.J0367 as tb2_J0367"
        sql_str += ",tb2.J0382 as tb2_J0382"
        sql_str += ",tb2.J0383 as tb2_J0383"
        sql_str += ",tb2.J0384 as tb2_J0384"
        sql_str += ",tb2.J0387 as tb2_J0387"
        sql_str += ",tb2.J0392 as tb2_J0392"
        sql_str += ",tb2.J0393 as tb2_J0393"
        sql_str += ",tb2.J0394 as tb2_J0394"
        sql_str += ",tb2.J0397 as tb2_J0397"
        sql_str += ",tb2.J0321 as tb2_J0321"
        sql_str += ",tb2.J0322 as tb2_J0322"
        sql_str += ",tb2.J0323 as tb2_J0323"
        sql_str += ",tb2.J0324 as tb2_J0324"
        sql_str += ",tb2.J0327 as tb2_J0327"
        sql_str += ",tb2.J3001 as tb2_J3001"
        sql_str += ",tb2.J3002 as tb2_J3002"
        sql_str += ",tb2.J3003 as tb2_J3003"
        sql_str += ",tb2.J3004 as tb2_J3004"
        sql_str += ",tb2.J3007 as tb2_J3007"
        sql_str += ",tb2.J3011 as tb2_J3011"
        sql_str += ",tb2.J3012 as tb2_J3012"
        sql_str += ",tb2.J3013 as tb2_J3013"
        sql_str += ",tb2.J3014 as tb2_J3014"
        sql_str += ",tb2.J3017 as tb2_J3017"
        sql_str += ",tb2.J3021 as tb2_J3021"
        sql_str += ",tb2.J3023 as tb2_J3023"
        sql_str += ",tb2.J3024 as tb2_J3024"
        sql_str += ",tb2.J3027 as tb2_J3027"
        sql_str += ",tb2.J3051 as tb2_J3051"
        sql_str += ",tb2.J3052 as tb2_J3052"
        sql_str += ",tb2.J3053 as tb2_J3053"
        sql_str += ",tb2.J3054 as tb2_J3054"
        sql_str += ",tb2.J3057 as tb2_J3057"
        sql_str += ",tb2.J3071 as tb2_J3071"
        sql_str += ",tb2.J3072 as tb2_J3072"
        sql_str += ",tb2.J3073 as tb2_J3073"
        sql_str += ",tb2.J3074 as tb2_J3074"
        sql_str += ",tb2.J3077 as tb2_J3077"
        sql_str += ",tb2.J3081 as tb2_J3081"
        sql_str += ",tb2.J3082 as tb2_J3082"
        sql_str += ",tb2.J3083 as tb2_J3083"
        sql_str += ",tb2.J3084 as tb2_J3084"
        sql_str += ",tb2.J3087 as tb2_J3087"
        ' Columns from the third joined table, matched on the same three keys.
        sql_str += ",tb3.J0402 as tb3_J0402"
        sql_str += ",tb3.J0401 as tb3_J0401"
        sql_str += ",tb3.J0421 as tb3_J0421"
        sql_str += ",tb3.J0451 as tb3_J0451"
        sql_str += ",tb3.J0471 as tb3_J0471"
        sql_str += ",tb3.J0481 as tb3_J0481"
        sql_str += ",tb3.J0403 as tb3_J0403"
        sql_str += ",tb3.J0404 as tb3_J0404"
        sql_str += ",tb3.J0407 as tb3_J0407"
        sql_str += ",tb3.J0423 as tb3_J0423"
        sql_str += ",tb3.J0424 as tb3_J0424"
        sql_str += ",tb3.J0427 as tb3_J0427"
        sql_str += ",tb3.J0452 as tb3_J0452"
        sql_str += ",tb3.J0453 as tb3_J0453"
        sql_str += ",tb3.J0454 as tb3_J0454"
        sql_str += ",tb3.J0457 as tb3_J0457"
        sql_str += ",tb3.J0472 as tb3_J0472"
        sql_str += ",tb3.J0473 as tb3_J0473"
        sql_str += ",tb3.J0474 as tb3_J0474"
        sql_str += ",tb3.J0477 as tb3_J0477"
        sql_str += ",tb3.J0482 as tb3_J0482"
        sql_str += ",tb3.J0483 as tb3_J0483"
        sql_str += ",tb3.J0484 as tb3_J0484"
        sql_str += ",tb3.J0487 as tb3_J0487"
        sql_str += ",tb3.J0411 as tb3_J0411"
        sql_str += ",tb3.J0412 as tb3_J0412"
        sql_str += ",tb3.J0413 as tb3_J0413"
        sql_str += ",tb3.J0414 as tb3_J0414"
        sql_str += ",tb3.J0417 as tb3_J0417"
        sql_str += ",tb3.J1002 as tb3_J1002"
        sql_str += ",tb3.J1001 as tb3_J1001"
        sql_str += ",tb3.J1021 as tb3_J1021"
        sql_str += ",tb3.J1051 as tb3_J1051"
        sql_str += ",tb3.J1071 as tb3_J1071"
        sql_str += ",tb3.J1081 as tb3_J1081"
        sql_str += ",tb3.J1003 as tb3_J1003"
        sql_str += ",tb3.J1004 as tb3_J1004"
        sql_str += ",tb3.J1007 as tb3_J1007"
        sql_str += ",tb3.J1023 as tb3_J1023"
        sql_str += ",tb3.J1024 as tb3_J1024"
        sql_str += ",tb3.J1027 as tb3_J1027"
        sql_str += ",tb3.J1052 as tb3_J1052"
        sql_str += ",tb3.J1053 as tb3_J1053"
        sql_str += ",tb3.J1054 as tb3_J1054"
        sql_str += ",tb3.J1057 as tb3_J1057"
        sql_str += ",tb3.J1072 as tb3_J1072"
        sql_str += ",tb3.J1073 as tb3_J1073"
        sql_str += ",tb3.J1074 as tb3_J1074"
        sql_str += ",tb3.J1077 as tb3_J1077"
        sql_str += ",tb3.J1082 as tb3_J1082"
        sql_str += ",tb3.J1083 as tb3_J1083"
        sql_str += ",tb3.J1084 as tb3_J1084"
        sql_str += ",tb3.J1087 as tb3_J1087"
        sql_str += ",tb3.J1011 as tb3_J1011"
        sql_str += ",tb3.J1012 as tb3_J1012"
        sql_str += ",tb3.J1013 as tb3_J1013"
        sql_str += ",tb3.J1014 as tb3_J1014"
        sql_str += ",tb3.J1017 as tb3_J1017"
        ' Columns from the fourth joined table, matched on the same three keys.
        sql_str += ",tb4.J0492 as tb4_J0492"
        sql_str += ",tb4.J0491 as tb4_J0491"
        sql_str += ",tb4.J0511 as tb4_J0511"
        sql_str += ",tb4.J0541 as tb4_J0541"
        sql_str += ",tb4.J0561 as tb4_J0561"
        sql_str += ",tb4.J0571 as tb4_J0571"
        sql_str += ",tb4.J0493 as tb4_J0493"
        sql_str += ",tb4.J0494 as tb4_J0494"
        sql_str += ",tb4.J0497 as tb4_J0497"
        sql_str += ",tb4.J0513 as tb4_J0513"
        sql_str += ",tb4.J0514 as tb4_J0514"
        sql_str += ",tb4.J0517 as tb4_J0517"
        sql_str += ",tb4.J0542 as tb4_J0542"
        sql_str += ",tb4.J0543 as tb4_J0543"
        sql_str += ",tb4.J0544 as tb4_J0544"
        sql_str += ",tb4.J0547 as tb4_J0547"
        sql_str += ",tb4.J0562 as tb4_J0562"
        sql_str += ",tb4.J0563 as tb4_J0563"
        sql_str += ",tb4.J0564 as tb4_J0564"
        sql_str += ",tb4.J0567 as tb4_J0567"
        sql_str += ",tb4.J0572 as tb4_J0572"
        sql_str += ",tb4.J0573 as tb4_J0573"
        sql_str += ",tb4.J0574 as tb4_J0574"
        sql_str += ",tb4.J0577 as tb4_J0577"
        sql_str += ",tb4.J0501 as tb4_J0501"
        sql_str += ",tb4.J0502 as tb4_J0502"
        sql_str += ",tb4.J0503 as tb4_J0503"
        sql_str += ",tb4.J0504 as tb4_J0504"
        sql_str += ",tb4.J0507 as tb4_J0507"
        ' Columns from the fifth joined table, matched on the same three keys.
        sql_str += ",tb5.J2001 as tb5_J2001"
        sql_str += ",tb5.J2002 as tb5_J2002"
        sql_str += ",tb5.J2003 as tb5_J2003"
        sql_str += ",tb5.J2004 as tb5_J2004"
        sql_str += ",tb5.J2007 as tb5_J2007"
        sql_str += ",tb5.J2011 as tb5_J2011"
        sql_str += ",tb5.J2012 as tb5_J2012"
        sql_str += ",tb5.J2013 as tb5_J2013"
        sql_str += ",tb5.J2014 as tb5_J2014"
        sql_str += ",tb5.J2017 as tb5_J2017"
        sql_str += ",tb5.J2021 as tb5_J2021"
        sql_str += ",tb5.J2023 as tb5_J2023"
        sql_str += ",tb5.J2024 as tb5_J2024"
        sql_str += ",tb5.J2027 as tb5_J2027"
        sql_str += ",tb5.J2051 as tb5_J2051"
        sql_str += ",tb5.J2052 as tb5_J2052"
        sql_str += ",tb5.J2053 as tb5_J2053"
        sql_str += ",tb5.J2054 as tb5_J2054"
        sql_str += ",tb5.J2057 as tb5_J2057"
        sql_str += ",tb5.J2071 as tb5_J2071"
        sql_str += ",tb5.J2072 as tb5_J2072"
        sql_str += ",tb5.J2073 as tb5_J2073"
        sql_str += ",tb5.J2074 as tb5_J2074"
        sql_str += ",tb5.J2077 as tb5_J2077"
        sql_str += ",tb5.J2081 as tb5_J2081"
        sql_str += ",tb5.J2082 as tb5_J2082"
        sql_str += ",tb5.J2083 as tb5_J2083"
        sql_str += ",tb5.J2084 as tb5_J2084"
        sql_str += ",tb5.J2087 as tb5_J2087"
        sql_str += ", hm1.TNM as hm1_TNM"
        sql_str += ", hm1.HNM as hm1_HNM"
        sql_str += ", tm1.TNM as tm1_TNM"
        ' Gives a three-digit code, preferring oldhcd when it is positive: oldhcd 12 gives '012',
        ' while oldhcd 0 with hcd 7 gives '007'; the FM prefix drops the leading space that
        ' to_char would otherwise add.
        sql_str += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql_str += ", jm1.印刷F as jm1_印刷F"
        sql_str += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql_str += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' Era name followed by the year count within that era, computed as STUKI's year minus the
        ' first four characters of the era's SDATE plus 1; if STUKI falls two years after the
        ' era's start year the suffix is 3, and ltrim removes the sign space from the '999'
        ' format.
        sql_str += ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        ' Same calculation as WarekiS, applied to ETUKI with its own GENGO match gg2.
        sql_str += ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"
        ' gm1, gm2 and gm3 hold the era that contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and wymd respectively, and are
        ' joined further down.
        sql_str += ", gm1.GENGO as gm1_GENGO"
        sql_str += ", gm1.SDATE as gm1_SDATE"
        sql_str += ", gm2.GENGO as gm2_GENGO"
        sql_str += ", gm2.SDATE as gm2_SDATE"
        sql_str += ", gm3.GENGO as gm3_GENGO"
        sql_str += ", gm3.SDATE as gm3_SDATE"
        ' Chooses the offset from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ: a value of 0, 999 or 1 to 299 moves gﾈﾝｹﾞﾂ back
        ' three months, and any other value moves it back two; for example 150 gives minus 3 and
        ' 300 gives minus 2. IIf evaluates both DateAdd calls and returns Object, which is
        ' converted back to Date.
        Dim wymd As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date is inlined as text using the current culture's default Date-to-string format,
        ' so the stuki column's text depends on the server culture.
        sql_str += ",'" & wymd & "' as stuki"

        ' The inner joins keep only tb1 rows that have a matching row in all four other tables; a
        ' row missing from any of them does not appear on the report.
        sql_str += " from JISKT22 as tb1"
        sql_str += " inner join JISKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sql_str += " inner join JISKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sql_str += " inner join JISKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        sql_str += " inner join JISKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        ' The left joins keep rows that have no master entry, and the master columns are then null
        ' in the report.
        sql_str += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql_str += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery collapses exact duplicate rows and is joined only for DIV 'S';
        ' several differing rows for the same key still repeat the tb1 row once per variant.
        sql_str += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='S'"

        ' These GENGO joins do not reference tb1 and compare yyyyMMdd strings, which works because
        ' that format sorts in date order; a date covered by two GENGO rows would duplicate every
        ' result row, and no match leaves the columns null.
        sql_str += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql_str += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql_str += " left join GENGO as gm3 on gm3.SDATE <= '" & wymd.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wymd.ToString("yyyyMMdd") & "'"
        ' Per-row era lookups for STUKI and ETUKI, feeding WarekiS and WarekiE above.
        sql_str += " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        sql_str += " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"

        ' Filters on NENDO as the default Date text of gﾈﾝﾄﾞ, the given TCD, and HCD from 300 to
        ' 887 inclusive. gikbn1 0 selects only HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1 1 selects every
        ' HCD whose master SEL is 1, and any other value matches nothing. For example gikbn1 0
        ' with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 250 returns no rows, because 250 lies outside the HCD range.
        sql_str += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and " & " tb1.HCD between 300 and 887 " & " and " & " (( " & gikbn1.ToString() & " = 0 " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") or ( " & gikbn1.ToString() & "= 1 " & " and " & "  (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"

        ' Row order in the report follows tb1.hcd, not the displayed hm1_hcd, which may come from
        ' oldhcd.
        sql_str += " ORDER BY tb1.hcd "
        sql_str += ";"

        Return sql_str
    End Function

    ''' <summary>
    ''' Page_Load's general Catch is the only caller, passing the method name and the exception
    ''' message.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' The two messages are encoded for a single-quoted JavaScript string and
        ' shown on separate lines.
        Dim strScript As String = "<script language=javascript>"

        ' The VB literal "\n" reaches the browser as a backslash and an n, which JavaScript reads
        ' as a newline inside the alert text.
        strScript += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript += "<" & "/script>"
        Response.Write(strScript)
    End Sub

End Class
