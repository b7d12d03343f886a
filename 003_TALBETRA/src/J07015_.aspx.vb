' Renders one PDF report from the RDLC file J07015印.rdlc and streams it to the browser. Page_Load
' unpacks the session parameter struct into page fields. Sql_Select_Set reads those fields to
' build a single SELECT over JISY082 and its lookup tables, so the fields must be filled before it
' is called. The query runs over ODBC, and its first result table is bound as the report's only
' data source before PDF rendering. Failures are shown through JMsgBox as a browser alert, and the
' connection is closed in every path.
Imports Microsoft.Reporting.WebForms
Imports System.Data
Imports System.Data.Odbc

Public Class J07015印
    Inherits System.Web.UI.Page
    '保険者毎孫テーブルからのパラメータ
    Private guserid As String           'ログインID

    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer    '都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer      '保険者番号
    Private gﾈﾝｹﾞﾂ As Date              '年月
    Private gﾈﾝﾄﾞ As Date               '年度
    Private gdiv As Integer             '処理区分
    Private gmenu As String             'メニュー
    Private gikbn1 As Integer           '委員区分1
    Private gikbn2 As Integer           '委員区分2
    Private gikbn3 As Integer           '委員区分3
    Private gskbn1 As String            '集計区分1
    Private gskbn2 As String            '集計区分2
    Private gskbn3 As String            '集計区分3
    Private gchkkey As String           '帳票チェックKEY
    Private gupdchk(8) As String      '帳票更新チェック
    '共通クラス呼び出し
    Private cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the struct held in Session("Param"); the instance created here is
    ''' never read.
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim FileNm As String
        Dim Cn As OdbcDbIf
        Dim ds As DataSet
        Dim rds As ReportDataSource
        Dim strSQL As String
        '↑共通項目
        Dim RptPath As String

        '■セッション変数のパラメータをバラす
        If Session("Param") Is Nothing Then
            ' Redirect ends the response by default, so a missing session never reaches the field
            ' copying below.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            ' The session value must be a Param_Struct; this cast sits outside the Try, so any
            ' other type fails unhandled.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' The values are copied into page fields because Sql_Select_Set reads the fields rather
        ' than pm.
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

        ' Concatenates year, year-month, prefecture (2 digits), insurer (3 digits) and division (2
        ' digits). For example, fiscal year 2023, month 2023-06, prefecture 13, insurer 5 and
        ' division 1 give "2023" "202306" "13" "005" "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical path of the application root; the .rdlc file is expected directly in that
        ' folder.
        RptPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Cn = New OdbcDbIf
        ds = New DataSet("DataSet1")
        rds = New ReportDataSource
        ' The SQL is built before the connection opens, using the fields set above.
        strSQL = Sql_Select_Set()

        Try
            Cn.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The returned DataSet replaces the empty one created above; only its first table
            ' reaches the report.
            ds = Cn.ExecuteSql3(strSQL, -1)

            ' Reset clears any earlier definition and data sources, so the Add below leaves
            ' exactly one source named DataSet1.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = RptPath & "J07015印.rdlc"

            ' This name has to match the dataset name declared inside the .rdlc, or rendering
            ' fails.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rds)
            Dim mimetype As String = Nothing
            Dim encoding As String = Nothing
            Dim filenameExtension As String = Nothing
            Dim streams() As String = Nothing
            Dim warnings() As Warning = Nothing
            Dim renderedBytes() As Byte

            ' Nothing as device info gives the default PDF settings; the out parameters are filled
            ' but not used afterwards.
            renderedBytes = ReportViewer1.LocalReport.Render("PDF", Nothing,
                            mimetype, encoding, filenameExtension, streams, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(renderedBytes)
            ' Response.End aborts the thread with ThreadAbortException, which the first Catch
            ' absorbs so it isn't reported as an error; Finally still runs.
            Response.End()

            ds.Dispose()
            rds = Nothing
        Catch nx As Threading.ThreadAbortException
            'Response.End()例外対応2重にしないとだめ！ 必ず入れるべし
        Catch ex As Exception
            ' The error text goes to the browser as a script alert, not to a log.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs after success, error and the Response.End abort alike.
            Cn.Disconnect()
        End Try
    End Sub

    'SQL生成
    Private Function Sql_Select_Set() As String
        ' Every column is aliased with its table prefix (tb1_, hm1_, tm1_, jm1_, gm1_…) so the
        ' report's field names stay unique across joined tables.
        Dim strSQL As String = ""
        Dim sDate As Date

        strSQL = "select "
        '診断委員名簿
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"          '年度
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"             '都道府県番号
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"             '保険者番号
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"           '同意担当者所属
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"           '同意担当者役職
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"           '同意担当者名
        strSQL = strSQL & ",tb1.J0015 as tb1_J0015"           '同意1
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"           '同意2
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"           '同意3
        strSQL = strSQL & ",tb1.J0018 as tb1_J0018"           '同意4
        strSQL = strSQL & ",tb1.J0019 as tb1_J0019"           '同意5
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"           '記入年
        strSQL = strSQL & ",tb1.J0022 as tb1_J0022"           '記入月
        strSQL = strSQL & ",tb1.J0023 as tb1_J0023"           '記入日
        strSQL = strSQL & ",tb1.J0029 as tb1_J0029"           '診断委員1_所属
        strSQL = strSQL & ",tb1.J0025 as tb1_J0025"           '診断委員1_役職
        strSQL = strSQL & ",tb1.J0026 as tb1_J0026"           '診断委員1_氏名
        strSQL = strSQL & ",tb1.J0027 as tb1_J0027"           '診断委員1_生年月日和暦
        strSQL = strSQL & ",tb1.J0028 as tb1_J0028"           '診断委員1_生年月日
        strSQL = strSQL & ",tb1.J0031 as tb1_J0031"           '診断委員2_所属
        strSQL = strSQL & ",tb1.J0032 as tb1_J0032"           '診断委員2_役職
        strSQL = strSQL & ",tb1.J0033 as tb1_J0033"           '診断委員2_氏名
        strSQL = strSQL & ",tb1.J0039 as tb1_J0039"           '診断委員2_生年月日和暦
        strSQL = strSQL & ",tb1.J0035 as tb1_J0035"           '診断委員2_生年月日
        strSQL = strSQL & ",tb1.J0036 as tb1_J0036"           '診断委員3_所属
        strSQL = strSQL & ",tb1.J0037 as tb1_J0037"           '診断委員3_役職
        strSQL = strSQL & ",tb1.J0038 as tb1_J0038"           '診断委員3_氏名
        strSQL = strSQL & ",tb1.J0041 as tb1_J0041"           '診断委員3_生年月日和暦
        strSQL = strSQL & ",tb1.J0042 as tb1_J0042"           '診断委員3_生年月日
        strSQL = strSQL & ",tb1.J0043 as tb1_J0043"           '判定委員1_所属
        strSQL = strSQL & ",tb1.J0049 as tb1_J0049"           '判定委員1_職名
        strSQL = strSQL & ",tb1.J0045 as tb1_J0045"           '判定委員1_氏名
        strSQL = strSQL & ",tb1.J0046 as tb1_J0046"           '判定委員1_生年月日和暦
        strSQL = strSQL & ",tb1.J0047 as tb1_J0047"           '判定委員1_生年月日
        strSQL = strSQL & ",tb1.J0048 as tb1_J0048"           '判定委員1_備考
        strSQL = strSQL & ",tb1.J0051 as tb1_J0051"           '判定委員2_所属
        strSQL = strSQL & ",tb1.J0052 as tb1_J0052"           '判定委員2_職名
        strSQL = strSQL & ",tb1.J0053 as tb1_J0053"           '判定委員2_氏名
        strSQL = strSQL & ",tb1.J0059 as tb1_J0059"           '判定委員2_生年月日和暦
        strSQL = strSQL & ",tb1.J0055 as tb1_J0055"           '判定委員2_生年月日
        strSQL = strSQL & ",tb1.J0056 as tb1_J0056"           '判定委員2_備考
        strSQL = strSQL & ",tb1.J0057 as tb1_J0057"           '判定委員3_所属
        strSQL = strSQL & ",tb1.J0058 as tb1_J0058"           '判定委員3_職名
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"           '判定委員3_氏名
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062"           '判定委員3_生年月日和暦
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"           '判定委員3_生年月日
        strSQL = strSQL & ",tb1.J0072 as tb1_J0072"           '判定委員3_備考
        strSQL = strSQL & ",tb1.J0073 as tb1_J0073"           '判定委員4_所属
        strSQL = strSQL & ",tb1.J0075 as tb1_J0075"           '判定委員4_職名
        strSQL = strSQL & ",tb1.J0076 as tb1_J0076"           '判定委員4_氏名
        strSQL = strSQL & ",tb1.J0078 as tb1_J0078"           '判定委員4_生年月日和暦
        strSQL = strSQL & ",tb1.J0079 as tb1_J0079"           '判定委員4_生年月日
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081"           '判定委員4_備考
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"           '判定委員5_所属
        strSQL = strSQL & ",tb1.J0083 as tb1_J0083"           '判定委員5_職名
        strSQL = strSQL & ",tb1.J0085 as tb1_J0085"           '判定委員5_氏名
        strSQL = strSQL & ",tb1.J0086 as tb1_J0086"           '判定委員5_生年月日和暦
        strSQL = strSQL & ",tb1.J0088 as tb1_J0088"           '判定委員5_生年月日
        strSQL = strSQL & ",tb1.J0089 as tb1_J0089"           '判定委員5_備考
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"           '栄養委員_所属
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"           '栄養委員_職名
        strSQL = strSQL & ",tb1.J0093 as tb1_J0093"           '栄養委員_氏名
        strSQL = strSQL & ",tb1.J0095 as tb1_J0095"           '栄養委員_生年月日和暦
        strSQL = strSQL & ",tb1.J0096 as tb1_J0096"           '栄養委員_生年月日
        strSQL = strSQL & ",tb1.J0098 as tb1_J0098"           '歯科健診委員_所属
        strSQL = strSQL & ",tb1.J0099 as tb1_J0099"           '歯科健診委員_職名
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"           '歯科健診委員_氏名
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"           '歯科健診委員_生年月日和暦
        strSQL = strSQL & ",tb1.J0103 as tb1_J0103"           '歯科健診委員_生年月日
        strSQL = strSQL & ",tb1.J0105 as tb1_J0105"           '産業保健委員_所属
        strSQL = strSQL & ",tb1.J0106 as tb1_J0106"           '産業保健委員_職名
        strSQL = strSQL & ",tb1.J0108 as tb1_J0108"           '産業保健委員_氏名
        strSQL = strSQL & ",tb1.J0109 as tb1_J0109"           '産業保健委員_生年月日和暦
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"           '産業保健委員_生年月日
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"           '精神健診委員_所属
        strSQL = strSQL & ",tb1.J0113 as tb1_J0113"           '精神健診委員_職名
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115"           '精神健診委員_氏名
        strSQL = strSQL & ",tb1.J0116 as tb1_J0116"           '精神健診委員_生年月日和暦
        strSQL = strSQL & ",tb1.J0118 as tb1_J0118"           '精神健診委員_生年月日
        strSQL = strSQL & ",tb1.J0119 as tb1_J0119"           '運動指導員_所属
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"           '運動指導員_職名
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122"           '運動指導員_氏名
        strSQL = strSQL & ",tb1.J0131 as tb1_J0131"           '運動指導員_生年月日
        strSQL = strSQL & ",tb1.J0132 as tb1_J0132"           '担当1_所属
        strSQL = strSQL & ",tb1.J0133 as tb1_J0133"           '担当1_氏名
        strSQL = strSQL & ",tb1.J0139 as tb1_J0139"           '担当1_生年月日和暦
        strSQL = strSQL & ",tb1.J0135 as tb1_J0135"           '担当1_生年月日
        strSQL = strSQL & ",tb1.J0136 as tb1_J0136"           '担当2_所属
        strSQL = strSQL & ",tb1.J0137 as tb1_J0137"           '担当2_氏名
        strSQL = strSQL & ",tb1.J0138 as tb1_J0138"           '担当2_生年月日和暦
        strSQL = strSQL & ",tb1.J0141 as tb1_J0141"           '担当2_生年月日
        strSQL = strSQL & ",tb1.J0142 as tb1_J0142"           '担当3_所属
        strSQL = strSQL & ",tb1.J0143 as tb1_J0143"           '担当3_氏名
        strSQL = strSQL & ",tb1.J0149 as tb1_J0149"           '担当3_生年月日和暦
        strSQL = strSQL & ",tb1.J0145 as tb1_J0145"           '担当3_生年月日
        strSQL = strSQL & ",tb1.J0146 as tb1_J0146"           '担当4_所属
        strSQL = strSQL & ",tb1.J0147 as tb1_J0147"           '担当4_氏名
        strSQL = strSQL & ",tb1.J0148 as tb1_J0148"           '担当4_生年月日和暦
        strSQL = strSQL & ",tb1.J0151 as tb1_J0151"           '担当4_生年月日
        strSQL = strSQL & ",tb1.J0152 as tb1_J0152"           '保健事業事務
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"           '生年月日
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162"           '記入年
        strSQL = strSQL & ",tb1.J0163 as tb1_J0163"           '記入月
        strSQL = strSQL & ",tb1.J0165 as tb1_J0165"           '記入日
        strSQL = strSQL & ",tb1.J0166 as tb1_J0166"           '住所郵便番号
        strSQL = strSQL & ",tb1.J0167 as tb1_J0167"           '住所郵便番号1
        strSQL = strSQL & ",tb1.J0168 as tb1_J0168"           '住所郵便番号2
        strSQL = strSQL & ",tb1.J0169 as tb1_J0169"           '住所郵便番号3
        strSQL = strSQL & ",tb1.J0171 as tb1_J0171"           '住所1行目
        strSQL = strSQL & ",tb1.J0172 as tb1_J0172"           '住所2行目
        strSQL = strSQL & ",tb1.J0173 as tb1_J0173"           '電話番号
        strSQL = strSQL & ",tb1.J0175 as tb1_J0175"           '電話番号1
        strSQL = strSQL & ",tb1.J0176 as tb1_J0176"           '電話番号2
        strSQL = strSQL & ",tb1.J0177 as tb1_J0177"           '電話番号3
        strSQL = strSQL & ",tb1.J0178 as tb1_J0178"           'FAX番号
        strSQL = strSQL & ",tb1.J0179 as tb1_J0179"           'FAX番号1
        strSQL = strSQL & ",tb1.J0181 as tb1_J0181"           'FAX番号2
        strSQL = strSQL & ",tb1.J0182 as tb1_J0182"           'FAX番号3
        strSQL = strSQL & ",tb1.J0191 as tb1_J0191"           '所属名
        strSQL = strSQL & ",tb1.J0192 as tb1_J0192"           '役職名
        strSQL = strSQL & ",tb1.J0193 as tb1_J0193"           '氏名
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"           '登録日

        '保険者マスタ
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"             '都道府県名
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"             '保険者名
        '都道府県マスタ
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"             '都道府県名
        'チェックリスト
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"             '保険者コード
        ' Print flag and check date/time come from the grouped 状況F subquery joined below; the time
        ' is formatted as HH24:MI:SS text.
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"             '印刷フラグ
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"             'ﾁｪｯｸ日付
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"             'ﾁｪｯｸ時間
        '元号マスタ
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"             '元号
        ' The three era joins give the era name and start date in effect on the fiscal-year date,
        ' the year-month date and the base date sDate.
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"             '開始日
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"             '元号
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"             '開始日
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"             '元号
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"             '開始日

        '作成基準年月日
        sDate = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Concatenating a Date uses the current culture's default format, not yyyyMMdd, so the
        ' text of stuki depends on the server's culture settings.
        strSQL = strSQL & ",'" & sDate & "' as stuki"

        ' JISY082 drives the result: each matching row yields an output row, and the left joins
        ' below add columns without dropping rows.
        strSQL = strSQL & " from JISY082 as tb1"

        ' When no master row matches, the hm1 columns come back null, while the tb1 data still
        ' prints.
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & _
        " hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' GROUP BY turns 状況F into distinct key/status combinations, and only DIV 'J' rows match.
        ' If several combinations exist for one year/prefecture/insurer, that tb1 row appears once
        ' per combination.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間" _
            & " from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1" _
            & " on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The era is picked by range: the row whose SDATE–EDATE span contains the fiscal-year
        ' date, compared as yyyyMMdd text.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & sDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sDate.ToString("yyyyMMdd") & "'"

        ' gikbn1 = 0 selects only the session's insurer. gikbn1 = 1 selects every insurer in the
        ' prefecture whose 保険者マスタ.SEL is 1. Any other value matches neither branch and returns no
        ' rows. In every case HCD is then limited to 1–299, so insurers 0 and 999 from the session
        ' never match.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                        & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
                        & " and   " & gikbn1.ToString() & " = 0) or ( " _
                        & "(select SEL from 保険者マスタ where  TCD = tb1.TCD " _
                        & " and  HCD = tb1.HCD)  = 1 " _
                        & " and   " & gikbn1.ToString() & "= 1))" _
                        & " and  tb1.HCD between 001 and 299"
        ' Sorting by insurer number sets the order of the rows handed to the report.
        strSQL = strSQL & " order by tb1.hcd"
        strSQL = strSQL & ";"

        ' Returns the full statement, terminated by a semicolon.
        Sql_Select_Set = strSQL


    End Function

    'メッセージBOX表示
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Builds an inline script block that shows the method name and the message on two lines.
        Dim msg As String
        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters, so a message can't end the
        ' single-quoted literal early. The "\n" here is the two-character JavaScript escape that
        ' produces the line break.
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"

        ' Written straight into the response body, ahead of or in place of the page markup.
        Response.Write(msg)
    End Sub

End Class
