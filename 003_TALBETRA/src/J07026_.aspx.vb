' Each load of this page builds a PDF report and sends it as the whole response. Page_Load copies
' the session parameters into the g-fields, asks Sql_Select_Set for one SELECT built from those
' fields, and runs it over ODBC. It binds the first result table to the local report J07026印.rdlc
' and writes the rendered bytes to the browser. The fields must be filled before Sql_Select_Set
' runs, because the query text is built from them. Failures other than the abort raised by
' Response.End are shown as a browser alert through JMsgBox, and the connection is closed on every
' path.
Imports Microsoft.VisualBasic
Imports System
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Microsoft.Reporting.WebForms
Imports System.Data
Imports System.Data.Odbc
Imports OdbcDbIf.OdbcExtension
Imports System.Threading

Partial Public Class J07026印
    Inherits System.Web.UI.Page

    '共通パラメータ
    Private guserid As String
    ''' <summary>
    ''' The prefecture number, insurer number, target month and fiscal year come from the session;
    ''' Sql_Select_Set turns them into SQL filters and era lookups.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String

    ''' <summary>
    ''' Only gikbn1 is read by the query: 0 restricts the report to the session's insurer, and 1
    ''' includes every insurer whose master row has SEL = 1.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer

    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    Dim gchkkey As String
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing Param entry means the session has expired. Response.Redirect with its default
        ' arguments ends the request, so the code below runs only when Param is present.
        If Session("Param") Is Nothing Then     'セッションタイムアウト
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '共通パラメータの取得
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

        '検診年度+受診年月+都道府県番号+保健者番号をキーとするチェック
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' This is the physical path of the application root; the .rdlc file is expected directly
        ' under it.
        Dim pdfDir As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim odbc As OdbcDbIf = New OdbcDbIf()
        Dim dt As DataSet = New DataSet("DataSet1")
        Dim datasource1 As ReportDataSource = New ReportDataSource()

        ' The SQL text is built before the Try block, so an exception thrown while building it is
        ' not reported through JMsgBox.
        Dim strsql As String = Sql_Select_Set()

        Try

            '接続
            odbc.Connect("kokuho", "kokuho", "<password>", -1)

            '入力レコードの読み込み
            dt = odbc.ExecuteSql3(strsql, -1)

            ' Reset clears any earlier report definition and data sources, so the source added
            ' below is the only one the report sees.
            Me.ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = pdfDir + "J07026印.rdlc"
            'データソースを作成
            datasource1.Name = "DataSet1"
            ' Only the first table of the result set is bound. The name DataSet1 has to match the
            ' dataset name declared inside the .rdlc, or rendering cannot find its data.
            datasource1.Value = dt.Tables(0)
            'データソースをセット
            Me.ReportViewer1.LocalReport.DataSources.Add(datasource1)
            'PDF作成
            Dim bytes As Byte() = Me.ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            'Disposeでデータセットの保持するリソースを解放する
            dt.Dispose()

            ' The PDF bytes replace the page output entirely. Response.End then raises
            ' ThreadAbortException, which the empty Catch swallows so that a normal finish does
            ' not show an error alert.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            Response.End()

            datasource1 = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            'SQL実行時の例外をキャッチ
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Disconnect sits in Finally, so it runs on success, on the thread abort from
            ' Response.End and after a reported error.
            odbc.Disconnect()
        End Try

    End Sub


    ''' <summary>
    ''' Returns a single SELECT over JISY0832. Each tb1 column is aliased with a tb1_ prefix, and
    ''' names from the prefecture and insurer masters, status flags and three era rows are added.
    ''' The result is ordered by insurer code and ends with a semicolon.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strsql As String = ""
        strsql = "select "
        strsql += " tb1.NENDO as tb1_NENDO" '検診年度
        strsql += ",tb1.TCD as tb1_TCD" '都道府県
        strsql += ",tb1.HCD as tb1_HCD" '保険者
        strsql += ",tb1.J0011 as tb1_J0011" '出力した年月
        strsql += ",tb1.J0012 as tb1_J0012" '抽出年月初
        strsql += ",tb1.J0013 as tb1_J0013" '抽出年月終
        strsql += ",tb1.J0015 as tb1_J0015" '発行した年月
        strsql += ",tb1.J0016 as tb1_J0016" '抽出年月(初)元号
        strsql += ",tb1.J0017 as tb1_J0017" '抽出年月(初)年
        strsql += ",tb1.J0018 as tb1_J0018" '抽出年月(初)月
        strsql += ",tb1.J0019 as tb1_J0019" '抽出年月(終)元号
        strsql += ",tb1.J0021 as tb1_J0021" '抽出年月(終)年
        strsql += ",tb1.J0022 as tb1_J0022" '抽出年月(終)月
        strsql += ",tb1.J0023 as tb1_J0023" '発行年月日(元号)年月日
        strsql += ",tb1.J0029 as tb1_J0029" '一般の生データ件数
        strsql += ",tb1.J0025 as tb1_J0025" '男
        strsql += ",tb1.J0026 as tb1_J0026" '女
        strsql += ",tb1.J0027 as tb1_J0027" '対象者数
        strsql += ",tb1.J0028 as tb1_J0028" '率男
        strsql += ",tb1.J0031 as tb1_J0031" '率女
        strsql += ",tb1.J0032 as tb1_J0032" '受診者数_男
        strsql += ",tb1.J0033 as tb1_J0033" '受診者数_女
        strsql += ",tb1.J0039 as tb1_J0039" '事前健康管理_生データ件数計
        strsql += ",tb1.J0035 as tb1_J0035" '事前健康管理_指導対象 男
        strsql += ",tb1.J0036 as tb1_J0036" '事前健康管理_指導対象 女
        strsql += ",tb1.J0037 as tb1_J0037" '事前健康管理_指導対象 計
        strsql += ",tb1.J0038 as tb1_J0038" '事前健康管理_計 計CH
        strsql += ",tb1.J0041 as tb1_J0041" '事前健康管理_指導終了 男
        strsql += ",tb1.J0042 as tb1_J0042" '事前健康管理_指導終了 女
        strsql += ",tb1.J0043 as tb1_J0043" '事前健康管理_指導終了 計
        strsql += ",tb1.J0049 as tb1_J0049" '事後健康管理_生データ件数計
        strsql += ",tb1.J0045 as tb1_J0045" '事後健康管理_指導対象 男
        strsql += ",tb1.J0046 as tb1_J0046" '事後健康管理_指導対象 女
        strsql += ",tb1.J0047 as tb1_J0047" '事後健康管理_指導対象 計
        strsql += ",tb1.J0048 as tb1_J0048" '事後健康管理_計 計CH
        strsql += ",tb1.J0051 as tb1_J0051" '事後健康管理_指導終了 男
        strsql += ",tb1.J0052 as tb1_J0052" '事後健康管理_指導終了 女
        strsql += ",tb1.J0053 as tb1_J0053" '事後健康管理_指導終了 計計CH
        strsql += ",tb1.J0059 as tb1_J0059" '日数計_生データ件数計
        strsql += ",tb1.J0055 as tb1_J0055" '日数計_指導対象 男
        strsql += ",tb1.J0056 as tb1_J0056" '日数計_指導対象 女
        strsql += ",tb1.J0057 as tb1_J0057" '日数計_指導対象 計
        strsql += ",tb1.J0058 as tb1_J0058" '日数計_計 計CH
        strsql += ",tb1.J0061 as tb1_J0061" '日数計_指導終了 男
        strsql += ",tb1.J0062 as tb1_J0062" '日数計_指導終了 女
        strsql += ",tb1.J0071 as tb1_J0071" '特定健診_1.腹囲男_生データ件数計
        strsql += ",tb1.J0072 as tb1_J0072" '特定健診_1.腹囲男_該当
        strsql += ",tb1.J0073 as tb1_J0073" '特定健診_1.腹囲男_非該当 男
        strsql += ",tb1.J0075 as tb1_J0075" '特定健診_1.腹囲女 生データ件数計
        strsql += ",tb1.J0076 as tb1_J0076" '特定健診_1.腹囲女 該当
        strsql += ",tb1.J0078 as tb1_J0078" '特定健診_1.腹囲女 非該当
        strsql += ",tb1.J0079 as tb1_J0079" '特定健診_2.BMI男_生データ件数計
        strsql += ",tb1.J0081 as tb1_J0081" '特定健診_2.BMI男_該当
        strsql += ",tb1.J0082 as tb1_J0082" '特定健診_2.BMI男_非該当 男
        strsql += ",tb1.J0083 as tb1_J0083" '特定健診_2.BMI女_生データ件数計
        strsql += ",tb1.J0085 as tb1_J0085" '特定健診_2.BMI女_該当
        strsql += ",tb1.J0086 as tb1_J0086" '特定健診_2.BMI女_非該当
        strsql += ",tb1.J0088 as tb1_J0088" '特定健診_3.血圧男_生データ件数計
        strsql += ",tb1.J0089 as tb1_J0089" '特定健診_3.血圧男_該当
        strsql += ",tb1.J0091 as tb1_J0091" '特定健診_3.血圧男_非該当 男
        strsql += ",tb1.J0092 as tb1_J0092" '特定健診_3.血圧女_生データ件数計
        strsql += ",tb1.J0093 as tb1_J0093" '特定健診_3.血圧女_該当
        strsql += ",tb1.J0095 as tb1_J0095" '特定健診_3.血圧女_非該当
        strsql += ",tb1.J0096 as tb1_J0096" '特定健診_4.中性男_生データ件数計
        strsql += ",tb1.J0098 as tb1_J0098" '特定健診_4.中性男_該当
        strsql += ",tb1.J0099 as tb1_J0099" '特定健診_4.中性男_非該当
        strsql += ",tb1.J0101 as tb1_J0101" '特定健診_4.中性女_生データ件数計
        strsql += ",tb1.J0102 as tb1_J0102" '特定健診_4.中性女_該当
        strsql += ",tb1.J0103 as tb1_J0103" '特定健診_4.中性女_非該当
        strsql += ",tb1.J0105 as tb1_J0105" '特定健診_5.HDL_生データ件数計
        strsql += ",tb1.J0106 as tb1_J0106" '特定健診_5.HDL_該当
        strsql += ",tb1.J0108 as tb1_J0108" '特定健診_5.HDL_非該当
        strsql += ",tb1.J0109 as tb1_J0109" '特定健診_6.LDL_生データ件数計
        strsql += ",tb1.J0111 as tb1_J0111" '特定健診_6.LDL_該当
        strsql += ",tb1.J0112 as tb1_J0112" '特定健診_6.LDL_非該当
        strsql += ",tb1.J0113 as tb1_J0113" '特定健診_7.空腹時血糖男_生データ件数計
        strsql += ",tb1.J0115 as tb1_J0115" '特定健診_7.空腹時血糖男_該当
        strsql += ",tb1.J0116 as tb1_J0116" '特定健診_7.空腹時血糖男_非該当
        strsql += ",tb1.J0118 as tb1_J0118" '特定健診_7.空腹時血糖女_生データ件数計
        strsql += ",tb1.J0119 as tb1_J0119" '特定健診_7.空腹時血糖女_該当
        strsql += ",tb1.J0121 as tb1_J0121" '特定健診_7.空腹時血糖女_非該当
        strsql += ",tb1.J0122 as tb1_J0122" '特定健診_8.HbA1c_生データ件数計
        strsql += ",tb1.J0131 as tb1_J0131" '特定健診_8.HbA1c_該当
        strsql += ",tb1.J0132 as tb1_J0132" '特定健診_8.HbA1c_非該当
        strsql += ",tb1.J0133 as tb1_J0133" '特定健診_喫煙男_生データ件数計
        strsql += ",tb1.J0139 as tb1_J0139" '特定健診_喫煙男_該当 男
        strsql += ",tb1.J0135 as tb1_J0135" '特定健診_喫煙男_非該当
        strsql += ",tb1.J0136 as tb1_J0136" '特定健診_喫煙女_生データ件数計
        strsql += ",tb1.J0137 as tb1_J0137" '特定健診_喫煙女_該当
        strsql += ",tb1.J0138 as tb1_J0138" '特定健診_喫煙女_非該当
        strsql += ",tb1.J0141 as tb1_J0141" '保健指導_積極的支援_生データ件数計
        strsql += ",tb1.J0142 as tb1_J0142" '保健指導_積極的支援_対象個数
        strsql += ",tb1.J0143 as tb1_J0143" '保健指導_積極的支援_初回面接件数
        strsql += ",tb1.J0149 as tb1_J0149" '保健指導_動機付け支援_生データ件数計
        strsql += ",tb1.J0145 as tb1_J0145" '保健指導_動機付け支援_対象個数
        strsql += ",tb1.J0146 as tb1_J0146" '保健指導_動機付け支援_初回面接件数
        strsql += ",tb1.J0147 as tb1_J0147" '保健指導_情報提供のみ_生データ件数計
        strsql += ",tb1.J0148 as tb1_J0148" '保健指導_情報提供のみ_該当
        strsql += ",tb1.J0151 as tb1_J0151" '保健指導_個別支援計_初回面接計生データ件数計
        strsql += ",tb1.J0152 as tb1_J0152" '保健指導_個別支援計_対象個数
        strsql += ",tb1.J0161 as tb1_J0161" '保健指導_個別支援計_初回面接件数
        strsql += ",tb1.J0162 as tb1_J0162" '保健指導_集団支援_生データ件数計
        strsql += ",tb1.J0163 as tb1_J0163" '保健指導_集団支援_実施回数
        strsql += ",tb1.J0165 as tb1_J0165" '保健指導_集団支援_延べ人数
        strsql += ",tb1.J0166 as tb1_J0166" '実施回数_その他生データ件数計
        strsql += ",tb1.J0167 as tb1_J0167" '実施回数_その他実施1
        strsql += ",tb1.J0168 as tb1_J0168" '実施回数_その他実施2
        strsql += ",tb1.J0169 as tb1_J0169" '保健指導_その他延べ人数
        strsql += ",tb1.J0171 as tb1_J0171" '実施回数成績通知生データ件数計
        strsql += ",tb1.J0172 as tb1_J0172" '実施回数成績通知実施
        strsql += ",tb1.J0173 as tb1_J0173" '受診者数
        strsql += ",tb1.J0175 as tb1_J0175" '実施回数階層化生データ件数計
        strsql += ",tb1.J0176 as tb1_J0176" '実施回数階層化実施
        strsql += ",tb1.J0177 as tb1_J0177" '受診者数
        strsql += ",tb1.J0178 as tb1_J0178" '実施回数評価生データ件数計
        strsql += ",tb1.J0179 as tb1_J0179" '実施回数評価実施
        strsql += ",tb1.J0181 as tb1_J0181" '実施回数継続支援生データ件数計
        strsql += ",tb1.J0182 as tb1_J0182" '実施回数継続支援実施
        strsql += ",tb1.J0191 as tb1_J0191" '所見_医師
        strsql += ",tb1.J0192 as tb1_J0192" '所見_歯科医師
        strsql += ",tb1.J0193 as tb1_J0193" '所見_保健師管理栄養士
        strsql += ",tb1.J0001 as tb1_J0001" '削除フラグ
        strsql += ", hm1.TNM as hm1_TNM" '都道府県マスタ．都道府県名
        strsql += ", hm1.HNM as hm1_HNM" '保険者マスタ．保険者名
        strsql += ", tm1.TNM as tm1_TNM" '都道府県ﾏｽﾀ．都道府県名
        ' The insurer code is output as three-digit zero-padded text, for example hcd 7 becomes
        ' '007'. When oldhcd is greater than zero, that code is used instead of hcd.
        strsql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" '保険者マスタ．旧保険者
        strsql += ", jm1.印刷F as jm1_印刷F" '健保状況管理F．印刷F
        strsql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付" '健保状況管理F．ﾁｪｯｸ日付
        strsql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間" '健保状況管理F．ﾁｪｯｸ時間
        strsql += ", gm1.GENGO as gm1_GENGO" '元号マスタ．元号
        strsql += ", gm1.SDATE as gm1_SDATE" '元号マスタ．開始年月日
        strsql += ", gm2.GENGO as gm2_GENGO" '元号マスタ．元号
        strsql += ", gm2.SDATE as gm2_SDATE" '元号マスタ．開始年月日
        strsql += ", gm3.GENGO as gm3_GENGO" '元号マスタ．元号
        strsql += ", gm3.SDATE as gm3_SDATE" '元号マスタ．開始年月日

        '帳票の発行年月を3ヶ月戻し対応
        Dim PrintDateMonth As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' PrintDateMonth is gﾈﾝｹﾞﾂ moved back three months when the insurer number is 0, 999 or
        ' between 1 and 299, and back two months otherwise. And binds tighter than Or, so the
        ' range test is evaluated first. For example, target month 5 gives month 2 for insurer 150
        ' and month 3 for insurer 300. The date is inserted using its default string form.
        strsql &= ",'" & PrintDateMonth & "' as stuki"  '表紙_1ページﾌﾟﾘﾝﾄ日用
        strsql += " from JISY0832 as tb1"
        strsql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The inner GROUP BY collapses 状況F rows that are identical in all listed columns. Because
        ' DIV = 'J' is part of the ON clause, rows of other divisions find no match, but the tb1
        ' row is still returned with null jm1 columns.
        strsql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' gm1, gm2 and gm3 pick the era rows whose SDATE..EDATE range contains the fiscal year
        ' date, the target month and PrintDateMonth respectively. Each date is compared as
        ' yyyyMMdd text.
        strsql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm3 on gm3.SDATE <= '" & PrintDateMonth.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & PrintDateMonth.ToString("yyyyMMdd") & "'"
        ' The fiscal year and prefecture are always fixed. With gikbn1 = 0 only the session
        ' insurer matches, and with gikbn1 = 1 every insurer whose master SEL is 1 matches. Either
        ' way, HCD must also fall between 1 and 299, so a session insurer of 0 or 999 with gikbn1
        ' = 0 returns no rows. The NENDO literal is the Date's default string form.
        strsql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and   " & gikbn1.ToString() & " = 0) or ( " & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1  and   " & gikbn1.ToString() & "= 1))  and  tb1.HCD between 001 and 299"
        strsql += " order by tb1.hcd"
        strsql += ";"

        Return strsql
    End Function

    '-----------------------------------------------------------------------
    ' メッセージ出力処理
    '   引数   pMsg1 : 出力メッセージ１
    '          pMsg2 : 出力メッセージ２
    '   戻り値 なし
    '-----------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' The two messages are written into the page as a script block that shows one alert when
        ' the browser loads it.
        Dim strmsg As String

        strmsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks in both messages, so
        ' neither can end the quoted alert argument early. The literal \n is the JavaScript
        ' newline that places the second message on its own line.
        strmsg = strmsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strmsg = strmsg & "<" & "/script>"
        ' The script goes into the response at the point where it is written. If the error
        ' occurred after Response.End, nothing further reaches the browser.
        Response.Write(strmsg)

    End Sub

End Class
