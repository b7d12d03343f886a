' Builds a PDF report for one fiscal year and prefecture from the JISY08A table and streams it
' straight to the browser. Page_Load reads the filter values stored in the session Param_Struct
' and copies them into fields. Sql_Select_Set turns those fields into one SELECT that joins
' insurer, prefecture, status and era tables. The first table of the result is bound as DataSet1
' to the local report J07032印.rdlc. On success the PDF bytes replace the whole response and
' Response.End stops the page; on any other error a JavaScript alert is written instead through
' JMsgBox.
Imports Microsoft.Reporting.WebForms

Partial Public Class J07032印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Filter values copied from the session on every load; Sql_Select_Set reads these fields, not
    ''' pm, so Page_Load must set them before the query text is built.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                      '都道府県コード
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                      '保険者コード
    ''' <summary>
    ''' Reference month; Sql_Select_Set derives the JISY08A data month (stuki) from it and looks up
    ''' its era in GENGO.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date                            '年月日
    ''' <summary>
    ''' Fiscal year held as a Date; it is matched against tb1.NENDO and used for the first era
    ''' lookup.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String

    ''' <summary>
    ''' Insurer selection mode in the WHERE clause: 0 limits the report to the session's insurer, 1
    ''' takes every insurer flagged SEL = 1 in 保険者マスタ, and any other value matches no rows.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    Private gchkkey As String                           'ﾁｪｯｸｷｰ保存用
    Private gupdchk(8) As String

    Private cm As New ClsCommon
    ''' <summary>
    ''' Replaced with the session copy in Page_Load; the New instance only serves until then.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' Handles the whole request in one pass: load the session parameters, build the SQL, query,
    ''' render and stream the PDF. Nothing is kept between requests, so each load queries the
    ''' database again.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' ﾊﾟﾗﾒｰﾀ情報読込み
        If Session("Param") Is Nothing Then
            ' Without session parameters there is nothing to filter on, so the user goes back to
            ' the login page; Redirect with its default argument ends the request, so the copying
            ' below only runs with a session present.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Copied into fields because Sql_Select_Set works from the fields rather than from pm.
        guserid = pm.guserid                                    'ﾕｰｻﾞｰID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                     '都道府県番号をセット
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                         '保険者番号をセット
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                               '年月日をセット
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                               '年度をセット
        gdiv = pm.gdiv                                  'DIV
        gmenu = pm.gmenu                                'MENU

        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
                   gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'Reportビューアー
        Dim rpath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/") '対象とするディレクトリのパスを取得

        ' Declared before Try so they are in scope in the Finally block that disconnects.
        Dim dba As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim da As New ReportDataSource()
        'Sql文作成
        Dim sqltxt As String = Sql_Select_Set()

        Try
            dba.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' ExecuteSql3 returns a DataSet whose first table feeds the report; the reference to
            ' the DataSet created above is replaced, not filled.
            ds = dba.ExecuteSql3(sqltxt, -1)
            ' Reset clears any report definition and data sources left on the viewer, so the path
            ' and the single data source set next are the only ones used.
            ReportViewer1.Reset()
            ' rpath is the physical application root, so the .rdlc file must sit there.
            ReportViewer1.LocalReport.ReportPath = rpath & "J07032印.rdlc"
            ' This name must match the dataset name declared in the report definition, or
            ' rendering cannot find its data.
            da.Name = "DataSet1"
            da.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(da)
            'PDFとしてファイルと書き込む。直接開く。
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Render builds the whole PDF in memory; the out parameters receive MIME type,
            ' encoding, extension, stream ids and warnings, none of which are read here.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)
            ' The response carries only the PDF bytes, so the browser opens the document directly
            ' instead of a page.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the page by raising ThreadAbortException, which is why that
            ' exception is caught and ignored below.
            Response.End()

            'データベース切断
            ds.Dispose()
            da = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, such as connecting, running the SQL, finding the report file or
            ' rendering, is shown to the user as a browser alert that names this method.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs after the abort from Response.End as well, so the connection is released on
            ' success and on error.
            dba.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one SELECT over JISY08A for the fiscal year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
    ''' ordered by insurer code. The WHERE clause keeps insurer codes 1 to 887 and, depending on
    ''' gikbn1, either only the session's insurer (0) or every insurer whose 保険者マスタ.SEL is 1 (1).
    ''' The field values are written into the text as literals, so the fields must be set before the
    ''' call.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSql As String = ""
        strSql = "select "
        'jisy08a
        strSql += " tb1.NENDO as tb1_NENDO"                                       '年度
        strSql += ",tb1.TCD as tb1_TCD"                                           '都道府県番号
        strSql += ",tb1.HCD as tb1_HCD"                                           '保険者番号
        strSql += ",tb1.J0011 as tb1_J0011"                                       '総数給付件数（高額医療）
        strSql += ",tb1.J0012 as tb1_J0012"                                       '総数給付日数（高額医療）
        strSql += ",tb1.J0013 as tb1_J0013"                                       '総数給付額（高額医療）
        strSql += ",tb1.J0015 as tb1_J0015"                                       '入院給付件数（高額医療）
        strSql += ",tb1.J0016 as tb1_J0016"                                       '入院給付日数（高額医療）
        strSql += ",tb1.J0017 as tb1_J0017"                                       '入院給付額（高額医療）
        strSql += ",tb1.J0018 as tb1_J0018"                                       '入院外一般給付件数（高額医療）
        strSql += ",tb1.J0019 as tb1_J0019"                                       '入院外一般給付日数（高額医療）
        strSql += ",tb1.J0021 as tb1_J0021"                                       '入院外一般給付額（高額医療）
        strSql += ",tb1.J0022 as tb1_J0022"                                       '入院外特殊３給付件数（高額医療）
        strSql += ",tb1.J0023 as tb1_J0023"                                       '入院外特殊３給付日数（高額医療）
        strSql += ",tb1.J0029 as tb1_J0029"                                       '入院外特殊３給付額（高額医療）
        strSql += ",tb1.J0025 as tb1_J0025"                                       '歯科入院給付件数（高額医療）
        strSql += ",tb1.J0026 as tb1_J0026"                                       '歯科入院給付日数（高額医療）
        strSql += ",tb1.J0027 as tb1_J0027"                                       '歯科入院給付額（高額医療）
        strSql += ",tb1.J0028 as tb1_J0028"                                       '歯科入院外給付額（高額医療）
        strSql += ",tb1.J0031 as tb1_J0031"                                       '総数給付件数（１相当分）
        strSql += ",tb1.J0032 as tb1_J0032"                                       '総数給付日数（１相当分）
        strSql += ",tb1.J0033 as tb1_J0033"                                       '総数給付額（１相当分）
        strSql += ",tb1.J0039 as tb1_J0039"                                       'うち１食療養給付額（１相当分）
        strSql += ",tb1.J0035 as tb1_J0035"                                       '入院給付件数（１相当分）
        strSql += ",tb1.J0036 as tb1_J0036"                                       '入院給付日数（１相当分）
        strSql += ",tb1.J0037 as tb1_J0037"                                       '入院給付額（１相当分）
        strSql += ",tb1.J0038 as tb1_J0038"                                       '入院うち１食療養給付額（１相当分）
        strSql += ",tb1.J0041 as tb1_J0041"                                       '入院外一般給付件数（１相当分）
        strSql += ",tb1.J0042 as tb1_J0042"                                       '入院外一般給付日数（１相当分）
        strSql += ",tb1.J0043 as tb1_J0043"                                       '入院外一般給付額（１相当分）
        strSql += ",tb1.J0049 as tb1_J0049"                                       '入院外一般うち１食療養給付額（１相当分）
        strSql += ",tb1.J0045 as tb1_J0045"                                       '入院外特殊３給付件数（１相当分）
        strSql += ",tb1.J0046 as tb1_J0046"                                       '入院外特殊３給付日数（１相当分）
        strSql += ",tb1.J0047 as tb1_J0047"                                       '入院外特殊３給付額（１相当分）
        strSql += ",tb1.J0048 as tb1_J0048"                                       '入院外特殊３うち１食療養給付額（１相当分）
        strSql += ",tb1.J0051 as tb1_J0051"                                       '歯科入院給付件数（１相当分）
        strSql += ",tb1.J0052 as tb1_J0052"                                       '歯科入院給付日数（１相当分）
        strSql += ",tb1.J0053 as tb1_J0053"                                       '歯科入院給付額（１相当分）
        strSql += ",tb1.J0059 as tb1_J0059"                                       '歯科入院うち１食療養給付額（１相当分）
        strSql += ",tb1.J0055 as tb1_J0055"                                       '歯科入院外給付件数（１相当分）
        strSql += ",tb1.J0056 as tb1_J0056"                                       '歯科入院外日数（１相当分）
        strSql += ",tb1.J0057 as tb1_J0057"                                       '歯科入院外給付額（１相当分）
        strSql += ",tb1.J0058 as tb1_J0058"                                       '歯科入院外うち１食療養給付額（１相当分）
        strSql += ",tb1.J0061 as tb1_J0061"                                       '再掲配慮分（件数）
        strSql += ",tb1.J0062 as tb1_J0062"                                       '再掲配慮分（額）
        strSql += ",tb1.J0071 as tb1_J0071"                                       '入院受診延日数
        strSql += ",tb1.J0072 as tb1_J0072"                                       '入院一般療養の給付内容（件）
        strSql += ",tb1.J0073 as tb1_J0073"                                       '入院一般療養の給付内容（日）
        strSql += ",tb1.J0075 as tb1_J0075"                                       '入院一般療養の給付内容（費）
        strSql += ",tb1.J0076 as tb1_J0076"                                       'うち１食療養の給付内容（費）
        strSql += ",tb1.J0078 as tb1_J0078"                                       '入院外一般療養の給付内容（件）
        strSql += ",tb1.J0079 as tb1_J0079"                                       '入院外一般療養の給付内容（日）
        strSql += ",tb1.J0081 as tb1_J0081"                                       '入院外一般療養の給付内容（費）
        strSql += ",tb1.J0082 as tb1_J0082"                                       'うち１食療養の給付内容（費）
        strSql += ",tb1.J0083 as tb1_J0083"                                       '入院外特殊３療養　症状等の給付内容（件）
        strSql += ",tb1.J0085 as tb1_J0085"                                       'うち１食療養の給付内容（費）
        strSql += ",tb1.J0086 as tb1_J0086"                                       '入院外特殊３療養　療養費払い等の給付内容（件）
        strSql += ",tb1.J0088 as tb1_J0088"                                       'うち１食療養の給付内容（費）
        strSql += ",tb1.J0089 as tb1_J0089"                                       '合　　計（件）
        strSql += ",tb1.J0091 as tb1_J0091"                                       '合　　計（費）
        strSql += ",tb1.J0092 as tb1_J0092"                                       '歯科入院療養　療養費払い等の給付内容（件）
        strSql += ",tb1.J0093 as tb1_J0093"                                       'うち１食療養の給付内容（費）
        strSql += ",tb1.J0095 as tb1_J0095"                                       '歯科入院外療養　療養費払い等の給付内容（件）
        strSql += ",tb1.J0096 as tb1_J0096"                                       'うち１食療養の給付内容（費）
        strSql += ",tb1.J0098 as tb1_J0098"                                       '出産育児一時金（件数）
        strSql += ",tb1.J0099 as tb1_J0099"                                       '出産育児一時金（金額）
        strSql += ",tb1.J0101 as tb1_J0101"                                       '葬祭費（件数）
        strSql += ",tb1.J0102 as tb1_J0102"                                       '葬祭費（金額）
        strSql += ",tb1.J0103 as tb1_J0103"                                       '療養費の支給（件数）
        strSql += ",tb1.J0105 as tb1_J0105"                                       '療養費の支給（金額）
        strSql += ",tb1.J0106 as tb1_J0106"                                       '高額診療費の支給（件数）
        strSql += ",tb1.J0108 as tb1_J0108"                                       '高額診療費の支給（金額）
        strSql += ",tb1.J0109 as tb1_J0109"                                       '移送費（件数）
        strSql += ",tb1.J0111 as tb1_J0111"                                       '移送費（金額）
        strSql += ",tb1.J0112 as tb1_J0112"                                       '保険給付費（件数）
        strSql += ",tb1.J0113 as tb1_J0113"                                       '保険給付費（金額）
        strSql += ",tb1.J0115 as tb1_J0115"                                       '主治医意見書（件数）
        strSql += ",tb1.J0116 as tb1_J0116"                                       '主治医意見書（金額）
        strSql += ",tb1.J0118 as tb1_J0118"                                       '診断書（件数）
        strSql += ",tb1.J0119 as tb1_J0119"                                       '診断書（金額）
        strSql += ",tb1.J0121 as tb1_J0121"                                       '鑑定料（件数）
        strSql += ",tb1.J0122 as tb1_J0122"                                       '鑑定料（金額）
        strSql += ",tb1.J0131 as tb1_J0131"                                       '無職・他法外_総数給付件数（高額医療）
        strSql += ",tb1.J0132 as tb1_J0132"                                       '無職・他法外_総数給付日数（高額医療）
        strSql += ",tb1.J0133 as tb1_J0133"                                       '無職・他法外_総数給付額（高額医療）
        strSql += ",tb1.J0139 as tb1_J0139"                                       '入院食事負担額（高額医療）
        strSql += ",tb1.J0135 as tb1_J0135"                                       '無職・他法外_入院給付件数（高額医療）
        strSql += ",tb1.J0136 as tb1_J0136"                                       '無職・他法外_入院給付日数（高額医療）
        strSql += ",tb1.J0137 as tb1_J0137"                                       '無職・他法外_入院給付額（高額医療）
        strSql += ",tb1.J0138 as tb1_J0138"                                       '無職・他法外_入院外一般給付件数（高額医療）
        strSql += ",tb1.J0141 as tb1_J0141"                                       '無職・他法外_入院外一般給付日数（高額医療）
        strSql += ",tb1.J0142 as tb1_J0142"                                       '無職・他法外_入院外一般給付額（高額医療）
        strSql += ",tb1.J0143 as tb1_J0143"                                       '無職・他法外_入院外特殊３給付件数（高額医療）
        strSql += ",tb1.J0149 as tb1_J0149"                                       '無職・他法外_入院外特殊３給付日数（高額医療）
        strSql += ",tb1.J0145 as tb1_J0145"                                       '無職・他法外_入院外特殊３給付額（高額医療）
        strSql += ",tb1.J0146 as tb1_J0146"                                       '無職・他法外_歯科入院給付件数（高額医療）
        strSql += ",tb1.J0147 as tb1_J0147"                                       '無職・他法外_歯科入院給付日数（高額医療）
        strSql += ",tb1.J0148 as tb1_J0148"                                       '無職・他法外_歯科入院給付額（高額医療）
        strSql += ",tb1.J0151 as tb1_J0151"                                       '葬祭費（件数）
        strSql += ",tb1.J0152 as tb1_J0152"                                       '葬祭費（金額）
        strSql += ",tb1.J0161 as tb1_J0161"                                       '無職・他法外_食事療養費（件数）１食
        strSql += ",tb1.J0162 as tb1_J0162"                                       '無職・他法外_食事療養費（金額）１食
        strSql += ",tb1.J0163 as tb1_J0163"                                       '無職・他法外_食事療養費（件数）２食
        strSql += ",tb1.J0165 as tb1_J0165"                                       '無職・他法外_食事療養費（金額）２食
        strSql += ",tb1.J0166 as tb1_J0166"                                       '無職・他法外_前期高齢者食事療養費（件数）１食
        strSql += ",tb1.J0167 as tb1_J0167"                                       '無職・他法外_前期高齢者食事療養費（数量）１食
        strSql += ",tb1.J0168 as tb1_J0168"                                       '無職・他法外_前期高齢者食事療養費（金額）１食
        strSql += ",tb1.J0169 as tb1_J0169"                                       '無職・他法外_前期高齢者食事療養費（件数）２食
        strSql += ",tb1.J0171 as tb1_J0171"                                       '無職・他法外_前期高齢者食事療養費（数量）２食
        strSql += ",tb1.J0172 as tb1_J0172"                                       '無職・他法外_前期高齢者食事療養費（金額）２食
        strSql += ",tb1.J0173 as tb1_J0173"                                       '無職・他法外_その他（件数）
        strSql += ",tb1.J0175 as tb1_J0175"                                       '無職・他法外_その他（金額）
        strSql += ",tb1.J0176 as tb1_J0176"                                       '無職・他法外_合　　計（件数）
        strSql += ",tb1.J0177 as tb1_J0177"                                       '無職・他法外_保険給付費（件数）
        strSql += ",tb1.J0178 as tb1_J0178"                                       '無職・他法外_保険給付費（金額）
        strSql += ",tb1.J0179 as tb1_J0179"                                       '無職・他法外_返納金（戻入）（件数）
        strSql += ",tb1.J0181 as tb1_J0181"                                       '無職・他法外_返納金（戻入）（金額）
        strSql += ",tb1.J0182 as tb1_J0182"                                       '無職・他法外_返納金（自己負担額）（件数）
        strSql += ",tb1.J0191 as tb1_J0191"                                       '無職・他法外_入院時食事療養費（件数）
        strSql += ",tb1.J0192 as tb1_J0192"                                       '無職・他法外_入院時食事療養費（数量）
        strSql += ",tb1.J0193 as tb1_J0193"                                       '無職・他法外_入院時食事療養費（金額）
        strSql += ",tb1.J0001 as tb1_J0001"                                       'YobineF
        strSql += ",tb1.J0063 as tb1_J0063"                                       '総数給付額（高額療養費）
        strSql += ",tb1.J0123 as tb1_J0123"                                       '無職・他法外_総数給付額（高額療養費）
        'hmaster
        strSql += ", hm1.TNM as hm1_TNM"                                  '都道府県名
        strSql += ", hm1.HNM as hm1_HNM"                                  '保険者名
        'tmaster
        strSql += ", tm1.TNM as tm1_TNM"                                  '都名称
        ' Shows the old insurer code when one is set, otherwise the current one, as three digits:
        ' oldhcd 7 gives '007', and oldhcd 0 with hcd 42 gives '042'. FM drops the leading blank
        ' that to_char would otherwise reserve for the sign.
        strSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        'jmaster
        strSql += ", jm1.印刷F as jm1_印刷F"
        strSql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Time formatted as HH24:MI:SS text, so the report receives a string rather than a
        ' timestamp.
        strSql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        'gengo
        strSql += ", gm1.GENGO as gm1_GENGO"
        strSql += ", gm1.SDATE as gm1_SDATE"
        strSql += ", gm2.GENGO as gm2_GENGO"
        strSql += ", gm2.SDATE as gm2_SDATE"
        strSql += ", gm3.GENGO as gm3_GENGO"
        strSql += ", gm3.SDATE as gm3_SDATE"

        'jisy08aの月
        Dim Dtstuki As Date         '初期値
        ' The data month is three months before gﾈﾝｹﾞﾂ for insurer codes 1–299, 0 and 999, and two
        ' months before it otherwise; And binds tighter than Or, so the range test forms one term.
        ' Example: a reference month of April with code 150 gives January, and with code 350 gives
        ' February. IIf returns Object, which is converted back to Date on assignment.
        Dtstuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The derived month is sent as a constant column stuki. It is concatenated using the
        ' Date's default string conversion, which follows the current culture, unlike the yyyyMMdd
        ' form used in the GENGO joins.
        strSql += ",'" & Dtstuki & "' as stuki"
        'jisy08aのFrom
        strSql += " from JISY08A as tb1"
        '保険者マスターのFrom
        strSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        '都道府県ﾏｽﾀｰのFrom
        strSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        '状況Fのfrom  
        strSql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        '元号マスタのFrom
        strSql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSql += " left join GENGO as gm3 on gm3.SDATE <= '" & Dtstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & Dtstuki.ToString("yyyyMMdd") & "'"

        'Where
        strSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 887"

        'Order（保険者コード）
        strSql += " order by tb1.hcd"
        ' When gikbn1 is neither 0 nor 1, or no insurer matches, the query returns an empty table
        ' and the report is bound to no rows.
        strSql += ";"

        Return strSql

    End Function

    ''' <summary>
    ''' Writes an alert script into the response. JavaScriptStringEncode escapes quotes and line
    ''' breaks in both parts so they stay inside the single-quoted string, and the literal \n puts
    ''' them on two lines of the alert.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strMSG As String = "<script language=javascript>"
        strMSG += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strMSG += "<" & "/script>"
        Response.Write(strMSG)
    End Sub

End Class
