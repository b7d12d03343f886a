' Renders a PDF report for one processing month, prefecture and insurer selection, and sends it to
' the browser as the whole response. Page_Load reads the parameter structure kept in session and
' copies its values into page fields. Sql_Select_Set then turns those fields into one SELECT that
' joins five HENKT12x tables with master tables, so it must run only after the fields are set. The
' first result table feeds HT012印51.rdlc under the data source name DataSet1. That report is
' rendered to PDF bytes and written out, while other errors become a browser alert through
' JMsgBox.
Imports System.Data
Imports System.Data.Odbc


Public Class HT012印51
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page-level copies of the session parameters, filled at the start of Page_Load; the query
    ''' reads gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1 from here.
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
    ''' <summary>
    ''' Starts as a default structure and is replaced by the session copy in Page_Load, so every
    ''' field below comes from the session.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' セッション情報チェック
        If Session.Item("Param") Is Nothing Then
            ' Redirect with one argument ends the response, so nothing below runs when the session
            ' has expired; this call sits outside the Try block.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' パラメタ取得
            pm = CType(Session.Item("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                    'ユーザＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ     '道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ         '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                      '処理年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                          '処理年度
        gdiv = pm.gdiv                          '1:国保 2:後期
        gmenu = pm.gmenu                        '開いたメニュー
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Concatenates fixed-width pieces into one key: a four-digit year, a six-digit year-month,
        ' then zero-padded numbers, e.g. prefecture 5, insurer 12 and div 1 add "05", "012" and
        ' "01" after the date parts.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical path of the application root with a trailing slash, so the report file is
        ' looked up directly in that folder.
        Dim server_root As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim ODBC As New OdbcDbIf
        Dim DS As New System.Data.DataSet("DataSet1")
        Dim RDS As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim PDFByte() As Byte

        'SQL発行用
        Dim strSql As String

        ' The SQL is built from the fields already copied above, so this call must stay after
        ' those assignments.
        strSql = Sql_Select_Set()

        Try
            ODBC.Connect("kokuho", "kokuho", "<password>", -1)
            DS = ODBC.ExecuteSql3(strSql, -1)
            ' Reset clears any earlier report definition and data sources before the path and the
            ' single data source are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = server_root + "HT012印51.rdlc"

            ' The name must match the dataset name used inside the .rdlc, or rendering cannot bind
            ' the fields.
            RDS.Name = "DataSet1"
            ' Only the first table of the returned DataSet is handed to the report.
            RDS.Value = DS.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(RDS)

            'Byte配列に変換して格納する
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streams As String() = Nothing
            Dim warnings As Microsoft.Reporting.WebForms.Warning() = Nothing
            ' Renders with no device info; the out arguments receive MIME type, encoding,
            ' extension, stream ids and warnings, none of which are read afterwards.
            PDFByte = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streams, warnings)

            'レスポンスオブジェクトのコンテンツにByte配列を書き込む
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(PDFByte)

            ' Response.End raises ThreadAbortException, which the first Catch swallows so a
            ' finished PDF is not reported as an error.
            Response.End()

            DS.Dispose()
            RDS = Nothing

        Catch ex As System.Threading.ThreadAbortException

            '何もしない。
            'スレッドをAbortすると発生するエラーをキャッチ
        Catch ex As Exception
            ' Any other failure (connection, query, rendering) is written into the response as a
            ' script alert.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs whether the Try block finished, aborted or failed, so the connection is
            ' released on every exit from the block.
            ODBC.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Builds one SELECT string. Every column is aliased with its table prefix (for example
    ''' tb3_H0402), and the report fields must use those alias names.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSqlx As String = ""

        strSqlx = "select "
        strSqlx += " tb1.TUKI as tb1_TUKI"
        strSqlx += ",tb1.NENDO as tb1_NENDO"
        strSqlx += ",tb1.TCD as tb1_TCD"
        strSqlx += ",tb1.HCD as tb1_HCD"
        strSqlx += ",tb1.H0012 as tb1_H0012"
        strSqlx += ",tb1.H0011 as tb1_H0011"
        strSqlx += ",tb1.H0021 as tb1_H0021"
        strSqlx += ",tb1.H0031 as tb1_H0031"
        strSqlx += ",tb1.H0041 as tb1_H0041"
        strSqlx += ",tb1.H0051 as tb1_H0051"
        strSqlx += ",tb1.H0071 as tb1_H0071"
        strSqlx += ",tb1.H0081 as tb1_H0081"
        strSqlx += ",tb1.H0013 as tb1_H0013"
        strSqlx += ",tb1.H0014 as tb1_H0014"
        strSqlx += ",tb1.H0017 as tb1_H0017"
        strSqlx += ",tb1.H0023 as tb1_H0023"
        strSqlx += ",tb1.H0024 as tb1_H0024"
        strSqlx += ",tb1.H0027 as tb1_H0027"
        strSqlx += ",tb1.H0032 as tb1_H0032"
        strSqlx += ",tb1.H0033 as tb1_H0033"
        strSqlx += ",tb1.H0034 as tb1_H0034"
        strSqlx += ",tb1.H0037 as tb1_H0037"
        strSqlx += ",tb1.H0042 as tb1_H0042"
        strSqlx += ",tb1.H0043 as tb1_H0043"
        strSqlx += ",tb1.H0044 as tb1_H0044"
        strSqlx += ",tb1.H0047 as tb1_H0047"
        strSqlx += ",tb1.H0052 as tb1_H0052"
        strSqlx += ",tb1.H0053 as tb1_H0053"
        strSqlx += ",tb1.H0054 as tb1_H0054"
        strSqlx += ",tb1.H0057 as tb1_H0057"
        strSqlx += ",tb1.H0072 as tb1_H0072"
        strSqlx += ",tb1.H0073 as tb1_H0073"
        strSqlx += ",tb1.H0074 as tb1_H0074"
        strSqlx += ",tb1.H0077 as tb1_H0077"
        strSqlx += ",tb1.H0082 as tb1_H0082"
        strSqlx += ",tb1.H0083 as tb1_H0083"
        strSqlx += ",tb1.H0084 as tb1_H0084"
        strSqlx += ",tb1.H0087 as tb1_H0087"
        strSqlx += ",tb1.H0301 as tb1_H0301"
        strSqlx += ",tb1.H0302 as tb1_H0302"
        strSqlx += ",tb1.H0303 as tb1_H0303"
        strSqlx += ",tb1.H0304 as tb1_H0304"
        strSqlx += ",tb1.H0307 as tb1_H0307"
        strSqlx += ",tb2.H0312 as tb2_H0312"
        strSqlx += ",tb2.H0311 as tb2_H0311"
        strSqlx += ",tb2.H0331 as tb2_H0331"
        strSqlx += ",tb2.H0361 as tb2_H0361"
        strSqlx += ",tb2.H0381 as tb2_H0381"
        strSqlx += ",tb2.H0391 as tb2_H0391"
        strSqlx += ",tb2.H0313 as tb2_H0313"
        strSqlx += ",tb2.H0314 as tb2_H0314"
        strSqlx += ",tb2.H0317 as tb2_H0317"
        strSqlx += ",tb2.H0333 as tb2_H0333"
        strSqlx += ",tb2.H0334 as tb2_H0334"
        strSqlx += ",tb2.H0337 as tb2_H0337"
        strSqlx += ",tb2.H0362 as tb2_H0362"
        strSqlx += ",tb2.H0363 as tb2_H0363"
        strSqlx += ",tb2.H0364 as tb2_H0364"
        strSqlx += ",tb2.H0367 as tb2_H0367"
        strSqlx += ",tb2.H0382 as tb2_H0382"
        strSqlx += ",tb2.H0383 as tb2_H0383"
        strSqlx += ",tb2.H0384 as tb2_H0384"
        strSqlx += ",tb2.H0387 as tb2_H0387"
        strSqlx += ",tb2.H0392 as tb2_H0392"
        strSqlx += ",tb2.H0393 as tb2_H0393"
        strSqlx += ",tb2.H0394 as tb2_H0394"
        strSqlx += ",tb2.H0397 as tb2_H0397"
        strSqlx += ",tb2.H0321 as tb2_H0321"
        strSqlx += ",tb2.H0322 as tb2_H0322"
        strSqlx += ",tb2.H0323 as tb2_H0323"
        strSqlx += ",tb2.H0324 as tb2_H0324"
        strSqlx += ",tb2.H0327 as tb2_H0327"
        strSqlx += ",tb3.H0402 as tb3_H0402"
        strSqlx += ",tb3.H0401 as tb3_H0401"
        strSqlx += ",tb3.H0421 as tb3_H0421"
        strSqlx += ",tb3.H0451 as tb3_H0451"
        strSqlx += ",tb3.H0471 as tb3_H0471"
        strSqlx += ",tb3.H0481 as tb3_H0481"
        strSqlx += ",tb3.H0403 as tb3_H0403"
        strSqlx += ",tb3.H0404 as tb3_H0404"
        strSqlx += ",tb3.H0407 as tb3_H0407"
        strSqlx += ",tb3.H0423 as tb3_H0423"
        strSqlx += ",tb3.H0424 as tb3_H0424"
        strSqlx += ",tb3.H0427 as tb3_H0427"
        strSqlx += ",tb3.H0452 as tb3_H0452"
        strSqlx += ",tb3.H0453 as tb3_H0453"
        strSqlx += ",tb3.H0454 as tb3_H0454"
        strSqlx += ",tb3.H0457 as tb3_H0457"
        strSqlx += ",tb3.H0472 as tb3_H0472"
        strSqlx += ",tb3.H0473 as tb3_H0473"
        strSqlx += ",tb3.H0474 as tb3_H0474"
        strSqlx += ",tb3.H0477 as tb3_H0477"
        strSqlx += ",tb3.H0482 as tb3_H0482"
        strSqlx += ",tb3.H0483 as tb3_H0483"
        strSqlx += ",tb3.H0484 as tb3_H0484"
        strSqlx += ",tb3.H0487 as tb3_H0487"
        strSqlx += ",tb3.H0411 as tb3_H0411"
        strSqlx += ",tb3.H0412 as tb3_H0412"
        strSqlx += ",tb3.H0413 as tb3_H0413"
        strSqlx += ",tb3.H0414 as tb3_H0414"
        strSqlx += ",tb3.H0417 as tb3_H0417"
        strSqlx += ",tb4.H0492 as tb4_H0492"
        strSqlx += ",tb4.H0491 as tb4_H0491"
        strSqlx += ",tb4.H0511 as tb4_H0511"
        strSqlx += ",tb4.H0541 as tb4_H0541"
        strSqlx += ",tb4.H0561 as tb4_H0561"
        strSqlx += ",tb4.H0571 as tb4_H0571"
        strSqlx += ",tb4.H0493 as tb4_H0493"
        strSqlx += ",tb4.H0494 as tb4_H0494"
        strSqlx += ",tb4.H0497 as tb4_H0497"
        strSqlx += ",tb4.H0513 as tb4_H0513"
        strSqlx += ",tb4.H0514 as tb4_H0514"
        strSqlx += ",tb4.H0517 as tb4_H0517"
        strSqlx += ",tb4.H0542 as tb4_H0542"
        strSqlx += ",tb4.H0543 as tb4_H0543"
        strSqlx += ",tb4.H0544 as tb4_H0544"
        strSqlx += ",tb4.H0547 as tb4_H0547"
        strSqlx += ",tb4.H0562 as tb4_H0562"
        strSqlx += ",tb4.H0563 as tb4_H0563"
        strSqlx += ",tb4.H0564 as tb4_H0564"
        strSqlx += ",tb4.H0567 as tb4_H0567"
        strSqlx += ",tb4.H0572 as tb4_H0572"
        strSqlx += ",tb4.H0573 as tb4_H0573"
        strSqlx += ",tb4.H0574 as tb4_H0574"
        strSqlx += ",tb4.H0577 as tb4_H0577"
        strSqlx += ",tb4.H0501 as tb4_H0501"
        strSqlx += ",tb4.H0502 as tb4_H0502"
        strSqlx += ",tb4.H0503 as tb4_H0503"
        strSqlx += ",tb4.H0504 as tb4_H0504"
        strSqlx += ",tb4.H0507 as tb4_H0507"
        strSqlx += ",tb5.H1261 as tb5_H1261"
        strSqlx += ",tb5.H1262 as tb5_H1262"
        strSqlx += ",tb5.H1263 as tb5_H1263"
        strSqlx += ",tb5.H1264 as tb5_H1264"
        strSqlx += ",tb5.H1267 as tb5_H1267"
        strSqlx += ",tb5.H1271 as tb5_H1271"
        strSqlx += ",tb5.H1272 as tb5_H1272"
        strSqlx += ",tb5.H1273 as tb5_H1273"
        strSqlx += ",tb5.H1274 as tb5_H1274"
        strSqlx += ",tb5.H1277 as tb5_H1277"
        strSqlx += ",tb5.H1281 as tb5_H1281"
        strSqlx += ",tb5.H1282 as tb5_H1282"
        strSqlx += ",tb5.H1283 as tb5_H1283"
        strSqlx += ",tb5.H1284 as tb5_H1284"
        strSqlx += ",tb5.H1287 as tb5_H1287"
        strSqlx += ",tb5.H1291 as tb5_H1291"
        strSqlx += ",tb5.H1292 as tb5_H1292"
        strSqlx += ",tb5.H1293 as tb5_H1293"
        strSqlx += ",tb5.H1294 as tb5_H1294"
        strSqlx += ",tb5.H1297 as tb5_H1297"
        strSqlx += ",tb5.H1001 as tb5_H1001"
        strSqlx += ",tb5.H1002 as tb5_H1002"
        strSqlx += ",tb5.H1003 as tb5_H1003"
        strSqlx += ",tb5.H1004 as tb5_H1004"
        strSqlx += ",tb5.H1007 as tb5_H1007"
        strSqlx += ",tb5.H1011 as tb5_H1011"
        strSqlx += ",tb5.H1012 as tb5_H1012"
        strSqlx += ",tb5.H1013 as tb5_H1013"
        strSqlx += ",tb5.H1014 as tb5_H1014"
        strSqlx += ",tb5.H1017 as tb5_H1017"
        strSqlx += ",tb5.H1021 as tb5_H1021"
        strSqlx += ",tb5.H1023 as tb5_H1023"
        strSqlx += ",tb5.H1024 as tb5_H1024"
        strSqlx += ",tb5.H1027 as tb5_H1027"
        strSqlx += ",tb5.H1031 as tb5_H1031"
        strSqlx += ",tb5.H1032 as tb5_H1032"
        strSqlx += ",tb5.H1033 as tb5_H1033"
        strSqlx += ",tb5.H1034 as tb5_H1034"
        strSqlx += ",tb5.H1037 as tb5_H1037"
        strSqlx += ",tb5.H1041 as tb5_H1041"
        strSqlx += ",tb5.H1042 as tb5_H1042"
        strSqlx += ",tb5.H1043 as tb5_H1043"
        strSqlx += ",tb5.H1044 as tb5_H1044"
        strSqlx += ",tb5.H1047 as tb5_H1047"
        strSqlx += ",tb5.H1051 as tb5_H1051"
        strSqlx += ",tb5.H1052 as tb5_H1052"
        strSqlx += ",tb5.H1053 as tb5_H1053"
        strSqlx += ",tb5.H1054 as tb5_H1054"
        strSqlx += ",tb5.H1057 as tb5_H1057"
        ' Prefecture and insurer names come from left joins, so they are null when no master row
        ' matches.
        strSqlx += ", hm1.TNM as hm1_TNM"
        strSqlx += ", hm1.HNM as hm1_HNM"
        strSqlx += ", tm1.TNM as tm1_TNM"
        ' Prints the old insurer code if it is positive, else the current one, as three
        ' zero-padded digits; e.g. oldhcd 0 and hcd 5 give "005".
        strSqlx += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' Status columns from the jm1 subquery; the check time is returned as HH24:MI:SS text
        ' rather than a time value.
        strSqlx += ", jm1.印刷F as jm1_印刷F"
        strSqlx += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSqlx += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Era name and start date for the fiscal year date, the processing month and stuki, each
        ' from its own GENGO join.
        strSqlx += ", gm1.GENGO as gm1_GENGO"
        strSqlx += ", gm1.SDATE as gm1_SDATE"
        strSqlx += ", gm2.GENGO as gm2_GENGO"
        strSqlx += ", gm2.SDATE as gm2_SDATE"
        strSqlx += ", gm3.GENGO as gm3_GENGO"
        strSqlx += ", gm3.SDATE as gm3_SDATE"

        ' Insurer numbers 0, 999 and 1 to 299 take a start month three months before the
        ' processing month, others two; e.g. insurer 350 with processing month June gives April.
        Dim stuki As Date = CDate(IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' stuki is embedded as a text constant using the Date's default string conversion, so its
        ' format follows the current culture.
        strSqlx += ",'" & stuki & "' as stuki"

        ' The inner joins keep only rows where all five HENKT12x tables share the same TUKI, TCD
        ' and HCD.
        strSqlx += " from HENKT12 as tb1"
        strSqlx += " inner join HENKT122 as tb2 on tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSqlx += " inner join HENKT123 as tb3 on tb1.TUKI =  tb3.TUKI and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSqlx += " inner join HENKT124 as tb4 on tb1.TUKI =  tb4.TUKI and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        strSqlx += " inner join HENKT125 as tb5 on tb1.TUKI =  tb5.TUKI and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        strSqlx += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSqlx += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column gives distinct status rows; only DIV 'B' rows are
        ' joined, and several distinct 'B' rows for one key would repeat the report row.
        strSqlx += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='B'"

        ' Each GENGO join picks the era row whose SDATE to EDATE range covers the date, passed as
        ' eight-digit yyyyMMdd text; no match leaves its columns null, and overlapping ranges
        ' would multiply rows.
        strSqlx += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSqlx += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSqlx += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' The month is compared through the Date's default string conversion, so it matches only
        ' if TUKI accepts that text form.
        strSqlx += "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "


        strSqlx += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        ' Only insurer codes 300 to 887 are reported, whatever the selection below.
        strSqlx += "  and  tb1.HCD between 300 and 887 "

        ' gikbn1 0 restricts to the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; gikbn1 1 takes every insurer
        ' whose master SEL is 1; any other value matches no rows. The subquery must yield at most
        ' one master row per TCD and HCD.
        strSqlx += " and  (" _
                & "( " & gikbn1 & " = 0  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") or ( " & gikbn1 & "= 1  and  " _
                & " (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"

        ' Sorted by insurer code so the report pages follow code order.
        strSqlx += " ORDER BY tb1.hcd "


        strSqlx += ";"

        Return strSqlx
    End Function

    ''' <summary>
    ''' Shows the two messages as one browser alert, with pMsg1 and pMsg2 on separate lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strErr As String

        strErr = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks so the message text cannot end the
        ' alert string early; the literal \n becomes the line break inside the alert.
        strErr = strErr & "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strErr = strErr & "</" & "script>"
        ' The script is written straight into the response, so it appears only if the response is
        ' still open when this runs.
        Response.Write(strErr)
    End Sub

End Class
