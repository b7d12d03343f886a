''' <summary>
''' Renders a report to PDF and sends it as the entire response when the page loads. Page_Load
''' copies the session's ClsCommon.Param_Struct into the private fields, then calls Sql_Select_Set,
''' which reads those fields, so the copy has to come first. The query runs through OdbcDbIf, and
''' its first table is bound as DataSet1 to J07024公印.rdlc under the application root. The rendered
''' bytes are written with content type Application/pdf before Response.End. A missing session sends
''' the user to the login page, and other errors appear as a script alert written by JMsgBox.
''' </summary>
Public Class J07024公印
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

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
    ''' Built in Page_Load from the two dates, the two codes and gdiv.
    ''' </summary>
    Private gchkkey As String
    Private gupdchk(8) As String
    Private cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the value held in Session("Param").
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct

    ''' <summary>公印出力画面初期表示処理</summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' With no Session("Param") the user goes to the login page with mode=timeout.
        ' Response.Redirect with one argument ends the response, so the field copies below never
        ' run on a default pm.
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

        ' Concatenates fixed-width parts: gﾈﾝﾄﾞ as yyyy, gﾈﾝｹﾞﾂ as yyyyMM, TCD with at least two
        ' digits, HCD with at least three and gdiv with at least two. For gﾈﾝﾄﾞ 2023-04-01, gﾈﾝｹﾞﾂ
        ' 2024-03-01, TCD 13, HCD 999 and gdiv 0 this gives 20232024031399900.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        Dim appath As String
        ' Mapping the application path with a trailing slash yields a physical folder path that
        ' ends in a separator, so the .rdlc file name can be appended directly.
        appath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim DB_GAKUGE As New OdbcDbIf
        ' This empty DataSet is replaced by whatever ExecuteSql3 returns.
        Dim ds_Upd As New System.Data.DataSet("DataSet1")
        Dim rds_upd As New Microsoft.Reporting.WebForms.ReportDataSource

        '印刷データ取得SQL文( rds_upd用SQL)
        Dim Sql_upd As String
        ' The SQL is built before connecting and depends on the fields set above.
        Sql_upd = Sql_Select_Set()

        Try
            '接続処理
            DB_GAKUGE.Connect("kokuho", "kokuho", "kokuho", -1)
            '作成処理
            ds_Upd = DB_GAKUGE.ExecuteSql3(Sql_upd, -1)
            ' Reset clears any earlier report definition and data sources before the path and data
            ' are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = appath & "J07024公印.rdlc"

            ' The data source name has to match the dataset name inside the .rdlc; only the first
            ' table of the result is bound.
            rds_upd.Name = "DataSet1"
            rds_upd.Value = ds_Upd.Tables(0)
            '帳票にデータセット（rds用）を追加
            ReportViewer1.LocalReport.DataSources.Add(rds_upd)

            Dim bytes As Byte()
            ' Rendering PDF with null device info uses the renderer's defaults; the mime type,
            ' encoding, extension, stream and warning outputs are discarded.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"

            Response.BinaryWrite(bytes)
            ' Response.End throws ThreadAbortException, which the empty catch below swallows. On
            ' success the two cleanup lines after this are therefore skipped, while Finally still
            ' disconnects.
            Response.End()

            ds_Upd.Dispose()
            rds_upd = Nothing
        Catch ex As System.Threading.ThreadAbortException

        Catch ex As Exception
            ' Any other failure, such as a connection or render error, is shown as an alert titled
            ' Page_Load.
            JMsgBox("Page_Load", ex.Message)
        Finally
            '切断処理
            DB_GAKUGE.Disconnect()
        End Try

    End Sub

    ' SQL_Select文のセット(rds用)
    ' 　　（　内容　：　印刷ファイルヘ書き込みるデータを読み込む
    ' 　　　引数　：　
    ' 　　　戻り値　：　SQL_Select文
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""
        Sql_Select_Set = "select "

        ' Every column gets a tb1_ prefixed alias; these aliases become the DataTable column names
        ' that the report fields read.
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0029 as tb1_J0029"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0039 as tb1_J0039"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0049 as tb1_J0049"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0059 as tb1_J0059"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0076 as tb1_J0076"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0079 as tb1_J0079"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0089 as tb1_J0089"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0096 as tb1_J0096"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0099 as tb1_J0099"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0109 as tb1_J0109"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0116 as tb1_J0116"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0119 as tb1_J0119"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0147 as tb1_J0147"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0163 as tb1_J0163"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0167 as tb1_J0167"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0169 as tb1_J0169"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0177 as tb1_J0177"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0181 as tb1_J0181"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0182 as tb1_J0182"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0193 as tb1_J0193"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0001 as tb1_J0001"

        ' The era strings are computed in VB and placed in the query as quoted literals, so every
        ' row carries the same values. Wareki is for gﾈﾝﾄﾞ, Wareki1 to Wareki5 are for one to five
        ' years later, and Wareki01 to Wareki05 are for one to five years earlier, each with
        ' spaces removed.
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' hm1 and tm1 come from left joins, so their columns are null when no master row matches.
        Sql_Select_Set = Sql_Select_Set & ", hm1.TNM as hm1_TNM"
        Sql_Select_Set = Sql_Select_Set & ", hm1.HNM as hm1_HNM"
        Sql_Select_Set = Sql_Select_Set & ", tm1.TNM as tm1_TNM"
        ' When oldhcd is above zero it replaces hcd, and either is printed three digits wide with
        ' leading zeros. For example, oldhcd 0 and hcd 12 give 012, and oldhcd 7 gives 007.
        Sql_Select_Set = Sql_Select_Set & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql_Select_Set = Sql_Select_Set & ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm3.SDATE as gm3_SDATE"
        ' A gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ from 1 to 299, or equal to 0 or 999, takes gﾈﾝｹﾞﾂ minus three months; any
        ' other value takes minus two. For gﾈﾝｹﾞﾂ 2024-03-01, HCD 5 gives 2023-12-01 and HCD 300
        ' gives 2024-01-01. IIf evaluates both DateAdd calls and returns Object, which is
        ' converted to Date on assignment.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' stuki enters the query through VB's default Date-to-String conversion, unlike the
        ' yyyyMMdd form used in the GENGO joins.
        Sql_Select_Set = Sql_Select_Set & ",'" & stuki & "' as stuki"

        ' tb1 is JISY0923公; the joins below add name and era columns to each of its rows.
        Sql_Select_Set = Sql_Select_Set & " from JISY0923公 as tb1"
        Sql_Select_Set = Sql_Select_Set & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql_Select_Set = Sql_Select_Set & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Each GENGO join picks the rows whose SDATE to EDATE range contains a date: gm1 for
        ' gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for stuki. The dates are written as yyyyMMdd text. With no
        ' matching range the gm columns are null, and overlapping ranges would repeat the tb1 row.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Only tb1 rows with HCD 999 are read, whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds, although stuki above
        ' still depends on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. NENDO is matched against gﾈﾝﾄﾞ's default string form.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 999"
        Sql_Select_Set = Sql_Select_Set & " ORDER BY tb1.hcd "

        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

    ''' <summary>
    ''' メッセージボックス(ASP用)
    ''' </summary>
    ''' <param name="pMsg1">一行目メッセージ</param>
    ''' <param name="pMsg2">二行目メッセージ</param>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' The script is written straight into the response, ahead of the page markup. pMsg1 and
        ' pMsg2 go in JavaScript-encoded.
        Dim messtbl As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks instead of removing them, so a
        ' message such as Can't connect is shown unchanged.
        messtbl &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        messtbl &= "</script>"
        ' Each call writes its own block, so calling this more than once in a request produces
        ' several alerts.
        Response.Write(messtbl)
    End Sub

End Class
