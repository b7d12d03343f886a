' Produces a PDF report for one fiscal year and one prefecture code, using values the login flow
' left in the session. Page_Load copies the session's Param_Struct into page fields and then calls
' Sql_Select_Set. That function reads those fields to build one SELECT, which is run over ODBC
' through OdbcDbIf. The first result table is bound to the local report file J07041F印.rdlc under
' the data source name "DataSet1", rendered to PDF and written as the whole response, which is
' then ended. Any other exception is shown by JMsgBox as a browser alert, and the Finally block
' closes the ODBC connection on every path through the Try.
Imports System.Data
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

''' <summary>
''' Page whose visible result is the PDF stream, not markup: ReportViewer1 serves only as the
''' LocalReport renderer, because the response is ended right after the PDF bytes are written.
''' </summary>
Public Class J07041F印
    Inherits System.Web.UI.Page

    Dim guserid As String
    ''' <summary>
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is the only value that filters rows (tb1.TCD in the where clause).
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ filters nothing: it only picks between a 3- and 2-month offset for sDate and
    ''' feeds gchkkey.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' gﾈﾝﾄﾞ is used both as a year (the yyyy part of gchkkey and the NENDO filter) and as a full
    ''' date for the era lookup. gﾈﾝｹﾞﾂ is the month date that sDate is counted back from.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer            '事業主ＤＩＶ'90.12
    Dim gmenu As String
    Dim gikbn1 As Integer          '1:G保健者全体表のみ印刷可/2:同左,J保健者は所属の組合せのみ印刷可/9:全組合せ印刷可
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = Nothing

    ''' <summary>
    ''' Runs on every request. The order is: check the session, copy the parameters into fields,
    ''' build the SQL (which needs those fields), connect, query, load the report definition, bind
    ''' data, render, write the PDF and end the response.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' A missing Param means the session has expired or was never set. Response.Redirect with
        ' one argument ends the response, so the field copies below are not reached with pm still
        ' Nothing.
        If Session.Item("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' A session value of any other type makes CType throw here. That is outside the Try,
            ' so JMsgBox does not handle it.
            pm = CType(Session.Item("Param"), ClsCommon.Param_Struct)
        End If

        ' Copying into page fields lets Sql_Select_Set read the parameters directly, with no
        ' access to pm.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv              '以下９行、'90.12
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' The key joins fixed-width pieces: the 4-digit year of gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ as yyyyMM, the
        ' prefecture padded to 2 digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to 3 and gdiv padded to 2. For
        ' example, prefecture 7, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 12 and gdiv 1 end the key with "07" "012" "01". A
        ' value wider than its pad, such as gdiv 123, is not cut, so the key grows longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '帳票出力
        '都道府県名を取得(ﾀｲﾄﾙに使用)
        '現在のフォルダパス取得 

        Dim sPath As String
        ' Resolves the application's root folder on disk. The report file name is appended
        ' directly to sPath at the ReportPath line, so J07041F印.rdlc has to sit in that root
        ' folder.
        sPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        ' Created before the Try so that the Finally block can call Disconnect even when Connect
        ' or the query throws.
        Dim OdbcDbIf As New OdbcDbIf      'アクセス用クラス
        Dim Ds As New DataSet("DataSet1")
        Dim datasource1 As New ReportDataSource

        Dim strSelect As String                  '表示データを取得するSELECT文の内容

        'SQL文の設定
        strSelect = Sql_Select_Set()

        '印刷用データセット
        Try
            'アクセス準備
            OdbcDbIf.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            '(4)データ取得  select文用：戻りDataSet
            Ds = OdbcDbIf.ExecuteSql3(strSelect, -1)

            ' Clears the viewer's local report state before the path and data source are set, so
            ' DataSet1 is the only source bound when Render runs.
            ReportViewer1.Reset()
            ' The .rdlc defines the layout and the field names. Its fields are bound to DataTable
            ' columns by name, so the column aliases in Sql_Select_Set must match them.
            ReportViewer1.LocalReport.ReportPath = sPath & "J07041F印.rdlc"

            datasource1.Name = "DataSet1"       ' このname属性は、定義済のrdlcファイルの<DataSources>内の"DataSet"のname属性と同一にしておく。
            ' Only the first table from ExecuteSql3 is bound. It holds one row per tb1 record of
            ' the chosen year and prefecture. If no table came back, Tables(0) throws and the
            ' error goes to JMsgBox.
            datasource1.Value = Ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(datasource1)     ' なかば自動生成される

            ' Render fills these output arguments. Only the returned byte array is used; the
            ' content type is set by hand below instead of from mimeType.
            Dim bytViewer As Byte()
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Warning() = Nothing

            ' A Nothing device-info argument makes Render use its default PDF settings. Any
            ' rendering warnings returned in warnings are not examined.
            bytViewer = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)

            '出力
            Response.ContentType = "Application/pdf"
            ' The PDF bytes become the entire response body. No Content-Disposition header is
            ' added, so the browser decides whether to show or save the file.
            Response.BinaryWrite(bytViewer)

            ' PDFストリームのレスポンス出力抑止
            Response.End()
            Ds.Dispose()
            datasource1 = Nothing

        Catch ex As Threading.ThreadAbortException   ' 例外 Resopnse.End発行時はキャッチしない
        Catch nEx As Exception
            ' Reached for errors from connecting, the query or rendering. Response.End has not run
            ' in that case, so the page renders normally, with the alert script written ahead of
            ' its markup.
            JMsgBox("Page_Load", nEx.Message)
        Finally
            '切断
            OdbcDbIf.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the single SELECT for the report as one string, with the filter values embedded as
    ''' literals and no parameters. It reads gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so it
    ''' gives correct text only after Page_Load has filled them. Result columns come from four data
    ''' tables joined on NENDO, TCD and HCD, correlated lookups into JISY08F42, name masters, a
    ''' status table and three era rows.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim sql As String = ""

        'FROM区以降設定
        '<<J1>>
        sql = "select "
        ' Each column is aliased as its table alias plus an underscore plus the column name, for
        ' example tb1.TCD becomes tb1_TCD. This keeps names unique across the four tables and
        ' matches the field names the report uses.
        sql += " tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.NENDO as tb1_NENDO"


        ' Columns follow the pattern J1 plus a group digit plus a two-digit item from 01 to 09,
        ' nine items per group. In tb1, groups 1 to 8 come first, then group 0, then group 9.
        sql += ",tb1.J101101 as tb1_J101101"
        sql += ",tb1.J101102 as tb1_J101102"
        sql += ",tb1.J101103 as tb1_J101103"
        sql += ",tb1.J101104 as tb1_J101104"
        sql += ",tb1.J101105 as tb1_J101105"
        sql += ",tb1.J101106 as tb1_J101106"
        sql += ",tb1.J101107 as tb1_J101107"
        sql += ",tb1.J101108 as tb1_J101108"
        sql += ",tb1.J101109 as tb1_J101109"

        sql += ",tb1.J101201 as tb1_J101201"
        sql += ",tb1.J101202 as tb1_J101202"
        sql += ",tb1.J101203 as tb1_J101203"
        sql += ",tb1.J101204 as tb1_J101204"
        sql += ",tb1.J101205 as tb1_J101205"
        sql += ",tb1.J101206 as tb1_J101206"
        sql += ",tb1.J101207 as tb1_J101207"
        sql += ",tb1.J101208 as tb1_J101208"
        sql += ",tb1.J101209 as tb1_J101209"
        sql += ",tb1.J101301 as tb1_J101301"
        sql += ",tb1.J101302 as tb1_J101302"
        sql += ",tb1.J101303 as tb1_J101303"
        sql += ",tb1.J101304 as tb1_J101304"
        sql += ",tb1.J101305 as tb1_J101305"
        sql += ",tb1.J101306 as tb1_J101306"
        sql += ",tb1.J101307 as tb1_J101307"
        sql += ",tb1.J101308 as tb1_J101308"
        sql += ",tb1.J101309 as tb1_J101309"
        sql += ",tb1.J101401 as tb1_J101401"
        sql += ",tb1.J101402 as tb1_J101402"
        sql += ",tb1.J101403 as tb1_J101403"
        sql += ",tb1.J101404 as tb1_J101404"
        sql += ",tb1.J101405 as tb1_J101405"
        sql += ",tb1.J101406 as tb1_J101406"
        sql += ",tb1.J101407 as tb1_J101407"
        sql += ",tb1.J101408 as tb1_J101408"
        sql += ",tb1.J101409 as tb1_J101409"
        sql += ",tb1.J101501 as tb1_J101501"
        sql += ",tb1.J101502 as tb1_J101502"
        sql += ",tb1.J101503 as tb1_J101503"
        sql += ",tb1.J101504 as tb1_J101504"
        sql += ",tb1.J101505 as tb1_J101505"
        sql += ",tb1.J101506 as tb1_J101506"
        sql += ",tb1.J101507 as tb1_J101507"
        sql += ",tb1.J101508 as tb1_J101508"
        sql += ",tb1.J101509 as tb1_J101509"

        sql += ",tb1.J101601 as tb1_J101601"
        sql += ",tb1.J101602 as tb1_J101602"
        sql += ",tb1.J101603 as tb1_J101603"
        sql += ",tb1.J101604 as tb1_J101604"
        sql += ",tb1.J101605 as tb1_J101605"
        sql += ",tb1.J101606 as tb1_J101606"
        sql += ",tb1.J101607 as tb1_J101607"
        sql += ",tb1.J101608 as tb1_J101608"
        sql += ",tb1.J101609 as tb1_J101609"
        sql += ",tb1.J101701 as tb1_J101701"
        sql += ",tb1.J101702 as tb1_J101702"
        sql += ",tb1.J101703 as tb1_J101703"
        sql += ",tb1.J101704 as tb1_J101704"
        sql += ",tb1.J101705 as tb1_J101705"
        sql += ",tb1.J101706 as tb1_J101706"
        sql += ",tb1.J101707 as tb1_J101707"
        sql += ",tb1.J101708 as tb1_J101708"
        sql += ",tb1.J101709 as tb1_J101709"
        sql += ",tb1.J101801 as tb1_J101801"
        sql += ",tb1.J101802 as tb1_J101802"
        sql += ",tb1.J101803 as tb1_J101803"
        sql += ",tb1.J101804 as tb1_J101804"
        sql += ",tb1.J101805 as tb1_J101805"
        sql += ",tb1.J101806 as tb1_J101806"
        sql += ",tb1.J101807 as tb1_J101807"
        sql += ",tb1.J101808 as tb1_J101808"
        sql += ",tb1.J101809 as tb1_J101809"

        ' Group 0 is listed before group 9 here and in every other table. Column order does not
        ' affect binding, because the report looks columns up by name.
        sql += ",tb1.J101001 as tb1_J101001"
        sql += ",tb1.J101002 as tb1_J101002"
        sql += ",tb1.J101003 as tb1_J101003"
        sql += ",tb1.J101004 as tb1_J101004"
        sql += ",tb1.J101005 as tb1_J101005"
        sql += ",tb1.J101006 as tb1_J101006"
        sql += ",tb1.J101007 as tb1_J101007"
        sql += ",tb1.J101008 as tb1_J101008"
        sql += ",tb1.J101009 as tb1_J101009"
        sql += ",tb1.J101901 as tb1_J101901"
        sql += ",tb1.J101902 as tb1_J101902"
        sql += ",tb1.J101903 as tb1_J101903"
        sql += ",tb1.J101904 as tb1_J101904"
        sql += ",tb1.J101905 as tb1_J101905"
        sql += ",tb1.J101906 as tb1_J101906"
        sql += ",tb1.J101907 as tb1_J101907"
        sql += ",tb1.J101908 as tb1_J101908"
        sql += ",tb1.J101909 as tb1_J101909"

        '<<J2>>
        sql += ",tb2.J201101 as tb2_J201101"
        ' tb2 repeats tb1's layout with the J2 prefix: groups 1 to 8, then 0, then 9, each with
        ' items 01 to 09.
        sql += ",tb2.J201102 as tb2_J201102"
        sql += ",tb2.J201103 as tb2_J201103"
        sql += ",tb2.J201104 as tb2_J201104"
        sql += ",tb2.J201105 as tb2_J201105"
        sql += ",tb2.J201106 as tb2_J201106"
        sql += ",tb2.J201107 as tb2_J201107"
        sql += ",tb2.J201108 as tb2_J201108"
        sql += ",tb2.J201109 as tb2_J201109"

        sql += ",tb2.J201201 as tb2_J201201"
        sql += ",tb2.J201202 as tb2_J201202"
        sql += ",tb2.J201203 as tb2_J201203"
        sql += ",tb2.J201204 as tb2_J201204"
        sql += ",tb2.J201205 as tb2_J201205"
        sql += ",tb2.J201206 as tb2_J201206"
        sql += ",tb2.J201207 as tb2_J201207"
        sql += ",tb2.J201208 as tb2_J201208"
        sql += ",tb2.J201209 as tb2_J201209"
        sql += ",tb2.J201301 as tb2_J201301"
        sql += ",tb2.J201302 as tb2_J201302"
        sql += ",tb2.J201303 as tb2_J201303"
        sql += ",tb2.J201304 as tb2_J201304"
        sql += ",tb2.J201305 as tb2_J201305"
        sql += ",tb2.J201306 as tb2_J201306"
        sql += ",tb2.J201307 as tb2_J201307"
        sql += ",tb2.J201308 as tb2_J201308"
        sql += ",tb2.J201309 as tb2_J201309"
        sql += ",tb2.J201401 as tb2_J201401"
        sql += ",tb2.J201402 as tb2_J201402"
        sql += ",tb2.J201403 as tb2_J201403"
        sql += ",tb2.J201404 as tb2_J201404"
        sql += ",tb2.J201405 as tb2_J201405"
        sql += ",tb2.J201406 as tb2_J201406"
        sql += ",tb2.J201407 as tb2_J201407"
        sql += ",tb2.J201408 as tb2_J201408"
        sql += ",tb2.J201409 as tb2_J201409"
        sql += ",tb2.J201501 as tb2_J201501"
        sql += ",tb2.J201502 as tb2_J201502"
        sql += ",tb2.J201503 as tb2_J201503"
        sql += ",tb2.J201504 as tb2_J201504"
        sql += ",tb2.J201505 as tb2_J201505"
        sql += ",tb2.J201506 as tb2_J201506"
        sql += ",tb2.J201507 as tb2_J201507"
        sql += ",tb2.J201508 as tb2_J201508"
        sql += ",tb2.J201509 as tb2_J201509"

        sql += ",tb2.J201601 as tb2_J201601"
        sql += ",tb2.J201602 as tb2_J201602"
        sql += ",tb2.J201603 as tb2_J201603"
        sql += ",tb2.J201604 as tb2_J201604"
        sql += ",tb2.J201605 as tb2_J201605"
        sql += ",tb2.J201606 as tb2_J201606"
        sql += ",tb2.J201607 as tb2_J201607"
        sql += ",tb2.J201608 as tb2_J201608"
        sql += ",tb2.J201609 as tb2_J201609"
        sql += ",tb2.J201701 as tb2_J201701"
        sql += ",tb2.J201702 as tb2_J201702"
        sql += ",tb2.J201703 as tb2_J201703"
        sql += ",tb2.J201704 as tb2_J201704"
        sql += ",tb2.J201705 as tb2_J201705"
        sql += ",tb2.J201706 as tb2_J201706"
        sql += ",tb2.J201707 as tb2_J201707"
        sql += ",tb2.J201708 as tb2_J201708"
        sql += ",tb2.J201709 as tb2_J201709"
        sql += ",tb2.J201801 as tb2_J201801"
        sql += ",tb2.J201802 as tb2_J201802"
        sql += ",tb2.J201803 as tb2_J201803"
        sql += ",tb2.J201804 as tb2_J201804"
        sql += ",tb2.J201805 as tb2_J201805"
        sql += ",tb2.J201806 as tb2_J201806"
        sql += ",tb2.J201807 as tb2_J201807"
        sql += ",tb2.J201808 as tb2_J201808"
        sql += ",tb2.J201809 as tb2_J201809"

        sql += ",tb2.J201001 as tb2_J201001"
        sql += ",tb2.J201002 as tb2_J201002"
        sql += ",tb2.J201003 as tb2_J201003"
        sql += ",tb2.J201004 as tb2_J201004"
        sql += ",tb2.J201005 as tb2_J201005"
        sql += ",tb2.J201006 as tb2_J201006"
        sql += ",tb2.J201007 as tb2_J201007"
        sql += ",tb2.J201008 as tb2_J201008"
        sql += ",tb2.J201009 as tb2_J201009"
        sql += ",tb2.J201901 as tb2_J201901"
        sql += ",tb2.J201902 as tb2_J201902"
        sql += ",tb2.J201903 as tb2_J201903"
        sql += ",tb2.J201904 as tb2_J201904"
        sql += ",tb2.J201905 as tb2_J201905"
        sql += ",tb2.J201906 as tb2_J201906"
        sql += ",tb2.J201907 as tb2_J201907"
        sql += ",tb2.J201908 as tb2_J201908"
        sql += ",tb2.J201909 as tb2_J201909"

        '<<J3>>
        sql += ",tb3.J301101 as tb3_J301101"
        ' tb3 uses the J3 prefix. Unlike tb1 and tb2, its list jumps from group 5 to group 7, so
        ' no J3016xx column is selected.
        sql += ",tb3.J301102 as tb3_J301102"
        sql += ",tb3.J301103 as tb3_J301103"
        sql += ",tb3.J301104 as tb3_J301104"
        sql += ",tb3.J301105 as tb3_J301105"
        sql += ",tb3.J301106 as tb3_J301106"
        sql += ",tb3.J301107 as tb3_J301107"
        sql += ",tb3.J301108 as tb3_J301108"
        sql += ",tb3.J301109 as tb3_J301109"

        sql += ",tb3.J301201 as tb3_J301201"
        sql += ",tb3.J301202 as tb3_J301202"
        sql += ",tb3.J301203 as tb3_J301203"
        sql += ",tb3.J301204 as tb3_J301204"
        sql += ",tb3.J301205 as tb3_J301205"
        sql += ",tb3.J301206 as tb3_J301206"
        sql += ",tb3.J301207 as tb3_J301207"
        sql += ",tb3.J301208 as tb3_J301208"
        sql += ",tb3.J301209 as tb3_J301209"
        sql += ",tb3.J301301 as tb3_J301301"
        sql += ",tb3.J301302 as tb3_J301302"
        sql += ",tb3.J301303 as tb3_J301303"
        sql += ",tb3.J301304 as tb3_J301304"
        sql += ",tb3.J301305 as tb3_J301305"
        sql += ",tb3.J301306 as tb3_J301306"
        sql += ",tb3.J301307 as tb3_J301307"
        sql += ",tb3.J301308 as tb3_J301308"
        sql += ",tb3.J301309 as tb3_J301309"
        sql += ",tb3.J301401 as tb3_J301401"
        sql += ",tb3.J301402 as tb3_J301402"
        sql += ",tb3.J301403 as tb3_J301403"
        sql += ",tb3.J301404 as tb3_J301404"
        sql += ",tb3.J301405 as tb3_J301405"
        sql += ",tb3.J301406 as tb3_J301406"
        sql += ",tb3.J301407 as tb3_J301407"
        sql += ",tb3.J301408 as tb3_J301408"
        sql += ",tb3.J301409 as tb3_J301409"
        sql += ",tb3.J301501 as tb3_J301501"
        sql += ",tb3.J301502 as tb3_J301502"
        sql += ",tb3.J301503 as tb3_J301503"
        sql += ",tb3.J301504 as tb3_J301504"
        sql += ",tb3.J301505 as tb3_J301505"
        sql += ",tb3.J301506 as tb3_J301506"
        sql += ",tb3.J301507 as tb3_J301507"
        sql += ",tb3.J301508 as tb3_J301508"
        sql += ",tb3.J301509 as tb3_J301509"

        ' This is the jump past group 6 for tb3. The report receives no tb3_J3016xx fields.
        sql += ",tb3.J301701 as tb3_J301701"
        sql += ",tb3.J301702 as tb3_J301702"
        sql += ",tb3.J301703 as tb3_J301703"
        sql += ",tb3.J301704 as tb3_J301704"
        sql += ",tb3.J301705 as tb3_J301705"
        sql += ",tb3.J301706 as tb3_J301706"
        sql += ",tb3.J301707 as tb3_J301707"
        sql += ",tb3.J301708 as tb3_J301708"
        sql += ",tb3.J301709 as tb3_J301709"
        sql += ",tb3.J301801 as tb3_J301801"
        sql += ",tb3.J301802 as tb3_J301802"
        sql += ",tb3.J301803 as tb3_J301803"
        sql += ",tb3.J301804 as tb3_J301804"
        sql += ",tb3.J301805 as tb3_J301805"
        sql += ",tb3.J301806 as tb3_J301806"
        sql += ",tb3.J301807 as tb3_J301807"
        sql += ",tb3.J301808 as tb3_J301808"
        sql += ",tb3.J301809 as tb3_J301809"

        sql += ",tb3.J301001 as tb3_J301001"
        sql += ",tb3.J301002 as tb3_J301002"
        sql += ",tb3.J301003 as tb3_J301003"
        sql += ",tb3.J301004 as tb3_J301004"
        sql += ",tb3.J301005 as tb3_J301005"
        sql += ",tb3.J301006 as tb3_J301006"
        sql += ",tb3.J301007 as tb3_J301007"
        sql += ",tb3.J301008 as tb3_J301008"
        sql += ",tb3.J301009 as tb3_J301009"
        sql += ",tb3.J301901 as tb3_J301901"
        sql += ",tb3.J301902 as tb3_J301902"
        sql += ",tb3.J301903 as tb3_J301903"
        sql += ",tb3.J301904 as tb3_J301904"
        sql += ",tb3.J301905 as tb3_J301905"
        sql += ",tb3.J301906 as tb3_J301906"
        sql += ",tb3.J301907 as tb3_J301907"
        sql += ",tb3.J301908 as tb3_J301908"
        sql += ",tb3.J301909 as tb3_J301909"

        '<<J4>>
        sql += ",tb4.J401101 as tb4_J401101"
        ' tb4 uses the J4 prefix and, like tb3, selects groups 1 to 5, 7, 8, 0 and 9, with no
        ' group 6.
        sql += ",tb4.J401102 as tb4_J401102"
        sql += ",tb4.J401103 as tb4_J401103"
        sql += ",tb4.J401104 as tb4_J401104"
        sql += ",tb4.J401105 as tb4_J401105"
        sql += ",tb4.J401106 as tb4_J401106"
        sql += ",tb4.J401107 as tb4_J401107"
        sql += ",tb4.J401108 as tb4_J401108"
        sql += ",tb4.J401109 as tb4_J401109"

        sql += ",tb4.J401201 as tb4_J401201"
        sql += ",tb4.J401202 as tb4_J401202"
        sql += ",tb4.J401203 as tb4_J401203"
        sql += ",tb4.J401204 as tb4_J401204"
        sql += ",tb4.J401205 as tb4_J401205"
        sql += ",tb4.J401206 as tb4_J401206"
        sql += ",tb4.J401207 as tb4_J401207"
        sql += ",tb4.J401208 as tb4_J401208"
        sql += ",tb4.J401209 as tb4_J401209"
        sql += ",tb4.J401301 as tb4_J401301"
        sql += ",tb4.J401302 as tb4_J401302"
        sql += ",tb4.J401303 as tb4_J401303"
        sql += ",tb4.J401304 as tb4_J401304"
        sql += ",tb4.J401305 as tb4_J401305"
        sql += ",tb4.J401306 as tb4_J401306"
        sql += ",tb4.J401307 as tb4_J401307"
        sql += ",tb4.J401308 as tb4_J401308"
        sql += ",tb4.J401309 as tb4_J401309"

        sql += ",tb4.J401401 as tb4_J401401"
        sql += ",tb4.J401402 as tb4_J401402"
        sql += ",tb4.J401403 as tb4_J401403"
        sql += ",tb4.J401404 as tb4_J401404"
        sql += ",tb4.J401405 as tb4_J401405"
        sql += ",tb4.J401406 as tb4_J401406"
        sql += ",tb4.J401407 as tb4_J401407"
        sql += ",tb4.J401408 as tb4_J401408"
        sql += ",tb4.J401409 as tb4_J401409"

        sql += ",tb4.J401501 as tb4_J401501"
        sql += ",tb4.J401502 as tb4_J401502"
        sql += ",tb4.J401503 as tb4_J401503"
        sql += ",tb4.J401504 as tb4_J401504"
        sql += ",tb4.J401505 as tb4_J401505"
        sql += ",tb4.J401506 as tb4_J401506"
        sql += ",tb4.J401507 as tb4_J401507"
        sql += ",tb4.J401508 as tb4_J401508"
        sql += ",tb4.J401509 as tb4_J401509"

        ' Here is the group-6 gap for tb4: the list goes on at J40170x straight after J40150x.
        sql += ",tb4.J401701 as tb4_J401701"
        sql += ",tb4.J401702 as tb4_J401702"
        sql += ",tb4.J401703 as tb4_J401703"
        sql += ",tb4.J401704 as tb4_J401704"
        sql += ",tb4.J401705 as tb4_J401705"
        sql += ",tb4.J401706 as tb4_J401706"
        sql += ",tb4.J401707 as tb4_J401707"
        sql += ",tb4.J401708 as tb4_J401708"
        sql += ",tb4.J401709 as tb4_J401709"
        sql += ",tb4.J401801 as tb4_J401801"
        sql += ",tb4.J401802 as tb4_J401802"
        sql += ",tb4.J401803 as tb4_J401803"
        sql += ",tb4.J401804 as tb4_J401804"
        sql += ",tb4.J401805 as tb4_J401805"
        sql += ",tb4.J401806 as tb4_J401806"
        sql += ",tb4.J401807 as tb4_J401807"
        sql += ",tb4.J401808 as tb4_J401808"
        sql += ",tb4.J401809 as tb4_J401809"

        sql += ",tb4.J401001 as tb4_J401001"
        sql += ",tb4.J401002 as tb4_J401002"
        sql += ",tb4.J401003 as tb4_J401003"
        sql += ",tb4.J401004 as tb4_J401004"
        sql += ",tb4.J401005 as tb4_J401005"
        sql += ",tb4.J401006 as tb4_J401006"
        sql += ",tb4.J401007 as tb4_J401007"
        sql += ",tb4.J401008 as tb4_J401008"
        sql += ",tb4.J401009 as tb4_J401009"
        sql += ",tb4.J401901 as tb4_J401901"
        sql += ",tb4.J401902 as tb4_J401902"
        sql += ",tb4.J401903 as tb4_J401903"
        sql += ",tb4.J401904 as tb4_J401904"
        sql += ",tb4.J401905 as tb4_J401905"
        sql += ",tb4.J401906 as tb4_J401906"
        sql += ",tb4.J401907 as tb4_J401907"
        sql += ",tb4.J401908 as tb4_J401908"
        sql += ",tb4.J401909 as tb4_J401909"

        'サブクエリー= JISY08F42の特定マスタ取得
        sql += ",(select J1501 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J1501"
        ' Each lookup is a scalar subquery into JISY08F42, correlated to the current tb1 row by
        ' NENDO, TCD and HCD. No matching row yields NULL. More than one matching row makes the
        ' database reject the query, which ends in JMsgBox. For each of the prefixes J1 to J4,
        ' items 501 to 506, 508 and 509 are fetched; 507 is not.
        sql += ",(select J1502 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J1502"
        sql += ",(select J1503 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J1503"
        sql += ",(select J1504 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J1504"
        sql += ",(select J1505 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J1505"
        sql += ",(select J1506 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J1506"
        sql += ",(select J1508 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J1508"
        sql += ",(select J1509 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J1509"
        sql += ",(select J3501 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J3501"
        sql += ",(select J3502 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J3502"
        sql += ",(select J3503 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J3503"
        sql += ",(select J3504 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J3504"
        sql += ",(select J3505 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J3505"
        sql += ",(select J3508 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J3508"
        sql += ",(select J3509 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J3509"
        ' J0151 is the one lookup outside the Jx5yy pattern. It is placed between the J3 and J2
        ' items and uses the same key correlation.
        sql += ",(select J0151 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J0151"
        sql += ",(select J2501 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J2501"
        sql += ",(select J2502 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J2502"
        sql += ",(select J2503 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J2503"
        sql += ",(select J2504 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J2504"
        sql += ",(select J2505 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J2505"
        sql += ",(select J2506 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J2506"
        sql += ",(select J2508 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J2508"
        sql += ",(select J2509 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J2509"
        sql += ",(select J4501 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J4501"
        sql += ",(select J4502 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J4502"
        sql += ",(select J4503 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J4503"
        sql += ",(select J4504 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J4504"
        sql += ",(select J4505 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J4505"
        sql += ",(select J4508 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J4508"
        sql += ",(select J4509 from JISY08F42 where " & _
                                          " NENDO=tb1.NENDO " & _
                                          " and " & _
                                          " TCD=tb1.TCD " & _
                                          " and " & _
                                          " HCD=tb1.HCD) as J4509"

        ' hm1 and tm1 are left joins, so a tb1 row with no master record still appears, with NULL
        ' names.
        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        ' Shows the older code when there is one. For example, oldhcd 5 gives "005". When oldhcd
        ' is 0 or NULL the test is not true, so hcd is used instead, and hcd 27 gives "027". FM000
        ' pads to three digits without a leading space.
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' Status columns from jm1. The check time is turned into HH24:MI:SS text here, so the
        ' report gets a string rather than a time value.
        sql += ", jm1.印刷F as jm1_印刷F"
        sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Era name and start date for three dates: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for
        ' sDate. The report can use them to print each date in era form.
        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"
        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"

        Dim sDate As Date
        ' And binds tighter than Or, so the test reads (1..299) Or 0 Or 999. For example,
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 150, 0 or 999 gives gﾈﾝｹﾞﾂ minus 3 months, while 300 or -1 gives minus 2. A
        ' month-2 gﾈﾝｹﾞﾂ minus 3 lands in month 11 of the year before. IIf evaluates both DateAdd
        ' calls, and its Object result is converted back to Date.
        sDate = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' sDate goes into every row as the constant text column stuki. It is written in the form
        ' VB's Date-to-String conversion gives on the server, not the yyyyMMdd form used for the
        ' gm3 lookup.
        sql += ",'" & sDate & "' as stuki" '直近基準図書館単価の基準月(汎用に基準月が欲しいときに使う。下の表中のもの以外)

        '***
        sql += " from JISYFINP1 as tb1"
        ' Inner joins: a key present in tb1 but missing from any of JISYFINP2 to JISYFINP4 is
        ' dropped from the report entirely.
        sql += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sql += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sql += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        '***
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' The prefecture master is matched on TCD alone. Because the where clause fixes TCD, every
        ' row gets the same tm1_TNM.
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery collapses exact duplicate status rows. DIV='J' sits in the ON
        ' clause rather than in a where, so rows with no 'J' status survive with NULL status.
        ' Distinct 印刷F, date or time combinations for one key each produce a separate output row.
        sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        '***
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"      '当該年度の元号
        ' The GENGO joins have no link to tb1. Each one picks era rows whose SDATE..EDATE range
        ' contains the given yyyyMMdd text, and this relies on those columns comparing correctly
        ' with that text. One match keeps one row per record, none gives NULLs, and overlapping
        ' ranges multiply the rows.
        sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"      '該当年月の元号
        ' Same range lookup for sDate, so gm3 can differ from gm2 when the 2- or 3-month step back
        ' crosses an era boundary.
        sql += " left join GENGO as gm3 on gm3.SDATE <= '" & sDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sDate.ToString("yyyyMMdd") & "'"         '直近基準図書館単価の基準月

        '都道府県ﾏｽﾀ.県番号によるデータを取得
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString  '都道府県番号 

        ' The where clause above limits rows to one NENDO and one prefecture. Rows are ordered by
        ' the current hcd, not by the displayed hm1_hcd, so a row shown with an older code sorts
        ' by its current one.
        sql += " order by tb1.hcd"
        ' The terminating semicolon is part of the text passed to ExecuteSql3.
        sql += ";"

        ' Returns only the statement text. Page_Load runs it and binds its first result table.
        Return sql

    End Function

    ''' <summary>
    ''' Writes an alert script into the response: the first argument goes on one line, then a
    ''' JavaScript \n, then the second. Page_Load passes its own name and the exception message.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String
        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks in both strings, so a
        ' message with an apostrophe cannot end the single-quoted alert argument early.
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"
        ' Called during Load, so the script lands in the output buffer before the page's rendered
        ' HTML, and the alert fires as the browser reads the top of the response.
        Response.Write(msg)
    End Sub

End Class
