' Builds a PDF from one local report and sends it straight to the browser as the whole response to
' the page request. On load, the session parameter block is copied into page fields, which
' Sql_Select_Set then reads to build a query joining the two monthly tables to the insurer,
' prefecture, status and era masters. The result fills the report's "DataSet1" source and is
' rendered to PDF bytes. Those bytes are written to the response and the response is ended. Errors
' other than the thread abort raised by ending the response are shown through a script alert
' written by JMsgBox.
Imports Microsoft.Reporting.WebForms

Partial Public Class GBS印91
    Inherits System.Web.UI.Page

    '변수='=======================================

    Private guserid As String            'ﾕｰｻﾞｰID

    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer    '都道府県No
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer      '保険者No
    Private gﾈﾝｹﾞﾂ As Date               '処理年月
    Private gﾈﾝﾄﾞ As Date                '処理年度
    Private gdiv As Integer             '中分類（国保：2、後期：2、介護：3、歯科健診：5、特別徴収：1、医療費通知：4）
    Private gmenu As String             '画面ID(メニュー項目)
    Private gikbn1 As Integer           '一覧起動時の引数１
    Private gikbn2 As Integer           '一覧起動時の引数２
    Private gikbn3 As Integer           '一覧起動時の引数３
    Private gskbn1 As String            '照会起動時の引数１
    Private gskbn2 As String            '照会起動時の引数２
    Private gskbn3 As String            '照会起動時の引数３
    Private gchkkey As String           '排他制御キー
    ''' <summary>
    ''' Declared with upper bound 8, so the array holds nine empty slots.
    ''' </summary>
    Private gupdchk As String() = New String(8) {}  '排他制御用

    ''' <summary>
    ''' pm starts as a fresh structure but is replaced by the session copy in Page_Load before any
    ''' of its fields are read.
    ''' </summary>
    Private cm As ClsCommon = New ClsCommon
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing "Param" entry is treated as a timed-out session; Response.Redirect with its
        ' default arguments ends the response, so the copying below does not run in that case.
        If Session("Param") Is Nothing Then             'ｾｯｼｮﾝﾀｲﾑｱｳﾄｴﾗｰ
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Every later step depends on this structure; its fields are copied into page-level
            ' fields next so that Sql_Select_Set can read them without taking parameters.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These assignments must precede the Sql_Select_Set call below, because the query text is
        ' built from these fields.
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

        ' The key is plain concatenation of fixed-width parts: four year digits from the fiscal
        ' year, six year-month digits from the processing month, then prefecture, insurer and
        ' division zero-padded to 2, 3 and 2 digits. For example, prefecture 5, insurer 12 and
        ' division 2 add "05", "012" and "02", for 17 characters in all.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
        gdiv.ToString("d2")

        '==============================================
        '印刷処理
        '==============================================

        Dim lc_path As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        ' The connection object is created outside the Try so the Finally block can always reach
        ' it for Disconnect.
        Dim db As OdbcDbIf = New OdbcDbIf
        ' Replaced by the DataSet returned from ExecuteSql3; only its first table is bound to the
        ' report.
        Dim dsI As DataSet = New DataSet("DataSet1")
        Dim odsI As ReportDataSource = New ReportDataSource
        ' The SQL text is built before the connection opens, so a failure here is not caught by
        ' the Try below.
        Dim strSQLw As String = Sql_Select_Set()                             '編集SQLセット

        Try

            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)          'DBｵｰﾌﾟﾝ
            ' The -1 argument is passed through as is; the result's Tables(0) is assumed to hold
            ' the query rows.
            dsI = db.ExecuteSql3(strSQLw, -1)  'データセットへ設定

            ' Reset clears any report definition and data sources left on the viewer, so the Add
            ' below does not stack a second source.
            Me.ReportViewer1.Reset()

            ' lc_path is the physical folder of the application root, so the report definition is
            ' loaded from that folder by file name.
            Me.ReportViewer1.LocalReport.ReportPath = lc_path & "GBS印91.rdlc"

            ' The data source name must equal the dataset name inside the report definition, or
            ' the report cannot find its rows.
            odsI.Name = "DataSet1"
            odsI.Value = dsI.Tables(0)

            Me.ReportViewer1.LocalReport.DataSources.Add(odsI)

            ' PDFレンダリング
            Dim warnings As Warning()
            Dim streamids As String()
            Dim mimeType As String
            Dim encoding As String
            Dim extension As String
            ' Passing Nothing as device info renders with default PDF settings; mimeType,
            ' encoding, extension, streamids and warnings are output parameters filled by Render,
            ' and the whole document comes back as one byte array.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render(
                "PDF", Nothing, mimeType, encoding, extension, streamids, warnings)

            ' 一旦PDFに変換してからでないと画面に出力するときに
            ' 改頁が正しくされないのでこのようにする
            'ブラウザへ出力処理
            Response.ContentType = "Application/pdf"

            ' The PDF bytes are the entire response body; no page markup is sent with them.
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException, which the first
            ' Catch absorbs so that normal completion is not reported as an error.
            Response.End()

            dsI.Dispose()
            odsI = Nothing

        Catch ex2 As Threading.ThreadAbortException         		'ThreadAbortExceptionｴﾗｰ(処理なし)
        Catch ex As Exception
            ' Any other failure, including query or render errors, is written to the response as
            ' an alert through JMsgBox rather than rethrown.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, on error and on the thread abort from Response.End, so the
            ' connection is released in each of those paths.
            db.Disconnect()
        End Try
    End Sub

    'SQL文編集関数
    Private Function Sql_Select_Set() As String
        ' The query is assembled by appending fragments in order: select list, computed month
        ' literal, FROM and joins, WHERE, then ORDER BY.
        Dim strSQL1 As String = ""           'SQL文

        '-------------------------------------------------------------------------------
        'SQL文編集
        '-------------------------------------------------------------------------------
        strSQL1 = "select "
        ' Each column is aliased as its source alias plus an underscore plus the column name, so
        ' columns from different tables stay distinct in the resulting DataTable bound to the
        ' report.
        strSQL1 += " tb1.TUKI as tb1_TUKI"                                    'ﾃｰﾌﾞﾙ.月
        strSQL1 += ",tb1.NENDO as tb1_NENDO"                                  'ﾃｰﾌﾞﾙ.年度
        strSQL1 += ",tb1.TCD as tb1_TCD"                                      'ﾃｰﾌﾞﾙ.都道府県番号
        strSQL1 += ",tb1.G0B021 as tb1_G0B021"                                'ﾃｰﾌﾞﾙ.〔様式７〕(原本)の備考欄=<文字列>F
        strSQL1 += ",tb1.G0B022 as tb1_G0B022"                                'ﾃｰﾌﾞﾙ.〔様式７〕(原本)保険者コード番号(保険者)
        strSQL1 += ",tb1.G0B023 as tb1_G0B023"                                'ﾃｰﾌﾞﾙ.〔様式７〕(原本)保険者コード番号(連合会)
        strSQL1 += ",tb1.G0B033 as tb1_G0B033"                                'ﾃｰﾌﾞﾙ.〔様式７〕(原本)保険者コード番号合計
        strSQL1 += ",tb1.GYB4_2 as tb1_GYB4_2"                                'ﾃｰﾌﾞﾙ.〔様式７〕(原本)被保険者証記号更
        strSQL1 += ",tb1.GYB5_2 as tb1_GYB5_2"                                'ﾃｰﾌﾞﾙ.〔様式７〕(原本)被保険者証番号更
        strSQL1 += ",tb1.GYB6_2 as tb1_GYB6_2"                                'ﾃｰﾌﾞﾙ.〔様式７〕(原本)給付割合更
        strSQL1 += ",tb1.G0B035 as tb1_G0B035"                                'ﾃｰﾌﾞﾙ.〔様式７〕(原本)照合の種別
        strSQL1 += ",tb1.G0B036 as tb1_G0B036"                                'ﾃｰﾌﾞﾙ.〔様式７〕(原本)方法
        strSQL1 += ",tb1.G0B037 as tb1_G0B037"                                'ﾃｰﾌﾞﾙ.葬祭費又は家族療養費の支給申請書及び診療内容等の照合=件数
        strSQL1 += ",tb1.G0B038 as tb1_G0B038"                                'ﾃｰﾌﾞﾙ.〔様式７〕(原本)点検=件数
        strSQL1 += ",tb1.G0B039 as tb1_G0B039"                                'ﾃｰﾌﾞﾙ.〔様式７〕(原本+照会)再審査請求に係る原処分の一部改定
        strSQL1 += ",tb1.G0B040 as tb1_G0B040"                                'ﾃｰﾌﾞﾙ.〔様式7〕(再審査請求に係る原処分)診療報酬明細書の点検等の効果額の再審査に係る原処分の一部改定
        strSQL1 += ",tb1.G0B041 as tb1_G0B041"                                'ﾃｰﾌﾞﾙ.〔様式7〕(再審査請求に係る原処分)資格内容点検に係る再審査請求の原処分の一部改定の効果額
        strSQL1 += ",tb1.G0B042 as tb1_G0B042"                                'ﾃｰﾌﾞﾙ.〔様式7〕(再審査請求に係る原処分)第三者行為に係る再審査請求に係る原処分の一部改定
        strSQL1 += ",tb1.G0B043 as tb1_G0B043"                                'ﾃｰﾌﾞﾙ.〔様式7〕(再審査請求に係る原処分)返納金に係る再審査請求の原処分の一部改定の効果額
        strSQL1 += ",tb1.G0B044 as tb1_G0B044"                                'ﾃｰﾌﾞﾙ.〔様式7〕(再審査請求に係る原処分)合計
        strSQL1 += ",tb1.G0B071 as tb1_G0B071"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)処分件数
        strSQL1 += ",tb1.G0B072 as tb1_G0B072"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)処分額
        strSQL1 += ",tb1.G0B073 as tb1_G0B073"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)不当利得額（高額療養費）=件数
        strSQL1 += ",tb1.G0B074 as tb1_G0B074"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)不当利得額（高額療養費の以外）=件数
        strSQL1 += ",tb1.G0B075 as tb1_G0B075"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)第三者が行う損害賠償等=件数
        strSQL1 += ",tb1.G0B152 as tb1_G0B152"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)(再保険者による納付金と同額の返納金)第三者が行う損害賠償等=件数
        strSQL1 += ",tb1.G0B154 as tb1_G0B154"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)(再保険者による納付金と同額の返納金)第三者が行う損害賠償等=金額
        strSQL1 += ",tb1.G0B077 as tb1_G0B077"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)合計件数(月)=件数
        strSQL1 += ",tb1.G0B078 as tb1_G0B078"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)合計件数(過年度)=件数
        strSQL1 += ",tb1.G0B079 as tb1_G0B079"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)合計件数(計)=件数
        strSQL1 += ",tb1.G0B080 as tb1_G0B080"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)過年度分の返納額=件数
        strSQL1 += ",tb1.G0B081 as tb1_G0B081"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)高額療養費の自己負担相当額を超える返納額=件数の徴収額
        strSQL1 += ",tb1.G0B082 as tb1_G0B082"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)過年度分の返納額合計額
        strSQL1 += ",tb1.G0B156 as tb1_G0B156"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)再保険者による納付金と同額の返納額（月）
        strSQL1 += ",tb1.G0B083 as tb1_G0B083"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)高額療養費の自己負担相当額を超える返納額=金額の徴収額
        strSQL1 += ",tb1.G0B084 as tb1_G0B084"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)納付者からの申出による納付金額の一部返納額
        strSQL1 += ",tb1.G0B085 as tb1_G0B085"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)金額(計)
        strSQL1 += ",tb1.G0B091 as tb1_G0B091"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)納付義務者の消滅
        strSQL1 += ",tb1.G0B092 as tb1_G0B092"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)行方不明（不在）
        strSQL1 += ",tb1.G0B093 as tb1_G0B093"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)住所不明
        strSQL1 += ",tb1.G0B094 as tb1_G0B094"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)その他の事由
        strSQL1 += ",tb1.G0B095 as tb1_G0B095"                                'ﾃｰﾌﾞﾙ.〔様式7〕(返納等)合計
        strSQL1 += ",tb1.HCD as tb1_HCD"                                      'ﾃｰﾌﾞﾙ.保険者コード
        strSQL1 += ",tb1.G0B174 as tb1_G0B174"                                'ﾃｰﾌﾞﾙ.(再保険者による納付金のうち返納が発生した場合に徴収された額)返納額(納付されている納付金の額)件数
        strSQL1 += ",tb1.G0B175 as tb1_G0B175"                                'ﾃｰﾌﾞﾙ.(再保険者による納付金のうち返納が発生した場合に徴収された額)返納額(納付されている納付金の額)金額
        strSQL1 += ",tb1.G0B176 as tb1_G0B176"                                'ﾃｰﾌﾞﾙ.(再保険者による納付金のうち返納が発生した場合に徴収された額)返納額(納付されようとする納付金の額)件数
        strSQL1 += ",tb1.G0B177 as tb1_G0B177"                                'ﾃｰﾌﾞﾙ.(再保険者による納付金のうち返納が発生した場合に徴収された額)返納額(納付されようとする納付金の額)金額
        strSQL1 += ",tb1.G0B186 as tb1_G0B186"                                'ﾃｰﾌﾞﾙ.(国民健康保険組合が徴収すべき保険料等のうち返納が発生した場合に徴収された額)返納額件数(納付されている保険料等の額)
        strSQL1 += ",tb1.G0B187 as tb1_G0B187"                                'ﾃｰﾌﾞﾙ.(国民健康保険組合が徴収すべき保険料等のうち返納が発生した場合に徴収された額)返納額金額(納付されている保険料等の額)
        strSQL1 += ",tb1.G0B188 as tb1_G0B188"                                'ﾃｰﾌﾞﾙ.(国民健康保険組合が徴収すべき保険料等のうち返納が発生した場合に徴収された額)返納額金件数(納付されようとする保険料等の額)
        strSQL1 += ",tb1.G0B189 as tb1_G0B189"                                'ﾃｰﾌﾞﾙ.(国民健康保険組合が徴収すべき保険料等のうち返納が発生した場合に徴収された額)返納額金金額(納付されようとする保険料等の額)
        strSQL1 += ",tb1.G0B190 as tb1_G0B190"                                'ﾃｰﾌﾞﾙ.(国民健康保険組合が徴収すべき保険料等のうち返納が発生した場合に徴収された額)返納額金金満(無し)
        strSQL1 += ",tb1.G0B210 as tb1_G0B210"                                'ﾃｰﾌﾞﾙ.(再保険者による納付金等) 返納額(再保険者による納付金と同額の返納額)
        strSQL1 += ",tb1.G0B211 as tb1_G0B211"                                'ﾃｰﾌﾞﾙ.(再保険者による納付金等) 返納額(国民健康保険組合が徴収すべき保険料等の額と同額の返納額)
        strSQL1 += ",tb1.G0B201 as tb1_G0B201"                                'ﾃｰﾌﾞﾙ.(返納決定件数・金額)件数
        strSQL1 += ",tb1.G0B185 as tb1_G0B185"                                'ﾃｰﾌﾞﾙ.(返納決定件数・金額)金額
        strSQL1 += ",tb1.G0B208 as tb1_G0B208"                                'ﾃｰﾌﾞﾙ.(返納徴収件数・金額)件数
        strSQL1 += ",tb1.G0B209 as tb1_G0B209"                                'ﾃｰﾌﾞﾙ.(返納徴収件数・金額)金額
        strSQL1 += ",tb1.G0B030 as tb1_G0B030"                                'ﾃｰﾌﾞﾙ.〔様式7〕(支給)件数
        strSQL1 += ",tb1.G0B207 as tb1_G0B207"                                'ﾃｰﾌﾞﾙ.〔様式7〕(支給)(内、国保法による支給決定額)国保法による支給決定額
        strSQL1 += ",tb1.G0B090 as tb1_G0B090"                                'ﾃｰﾌﾞﾙ.〔様式7〕(支給)(内、国保法による支給決定額)返納額
        strSQL1 += ",tb1.MSG101 as tb1_MSG101"
        strSQL1 += ",tb1.MSG102 as tb1_MSG102"
        strSQL1 += ",tb1.MSG103 as tb1_MSG103"
        strSQL1 += ",tb2.G0B300 as tb2_G0B300"                                '差額の総額
        strSQL1 += ",tb2.G0B231 as tb2_G0B231"                                '差額の金額
        strSQL1 += ",tb2.G0B260 as tb2_G0B260"                                '健診
        strSQL1 += ",tb2.G0B220 as tb2_G0B220"                                '要件を満たした次期以降負担者の件数
        strSQL1 += ",tb2.G0B221 as tb2_G0B221"                                '要件を満たした自己負担相当額の金額
        strSQL1 += ",tb2.G0B226 as tb2_G0B226"                                '前期高齢者交付金
        strSQL1 += ",tb2.G0B229 as tb2_G0B229"                                '件数
        strSQL1 += ",tb2.G0B232 as tb2_G0B232"                                '件数
        strSQL1 += ",tb2.G0B233 as tb2_G0B233"                                '金額
        strSQL1 += ",tb2.G0B234 as tb2_G0B234"                                '件数
        strSQL1 += ",tb2.G0B235 as tb2_G0B235"                                '金額
        strSQL1 += ",tb2.G0B244 as tb2_G0B244"                                '件数
        strSQL1 += ",tb2.G0B246 as tb2_G0B246"                                '件数
        strSQL1 += ",tb2.G0B247 as tb2_G0B247"                                '金額
        strSQL1 += ",tb2.G0B256 as tb2_G0B256"                                '件数
        strSQL1 += ",tb2.G0B257 as tb2_G0B257"                                '金額
        strSQL1 += ",tb2.G0B259 as tb2_G0B259"                                '件数
        strSQL1 += ",tb2.G0B325 as tb2_G0B325"                                '件数
        strSQL1 += ",tb2.G0B296 as tb2_G0B296"                                '件数
        strSQL1 += ",tb2.G0B299 as tb2_G0B299"                                '金額
        strSQL1 += ",tb2.G0B293 as tb2_G0B293"                                '件数
        strSQL1 += ",tb2.G0B295 as tb2_G0B295"                                '金額
        strSQL1 += ",tb2.G0B473 as tb2_G0B473"                                '件数
        strSQL1 += ",tb2.G0B298 as tb2_G0B298"                                '金額
        strSQL1 += ",tb2.G0B294 as tb2_G0B294"                                '件数
        strSQL1 += ",tb2.G0B297 as tb2_G0B297"                                '金額
        strSQL1 += ",tb2.G0B301 as tb2_G0B301"                                '件数
        strSQL1 += ",tb2.G0B302 as tb2_G0B302"                                '件数
        strSQL1 += ",tb2.G0B304 as tb2_G0B304"                                '金額
        strSQL1 += ",tb2.G0B303 as tb2_G0B303"                                '件数
        strSQL1 += ",tb2.G0B305 as tb2_G0B305"                                '金額
        strSQL1 += ",tb2.G0B306 as tb2_G0B306"                                '件数
        strSQL1 += ",tb2.G0B307 as tb2_G0B307"                                '金額
        strSQL1 += ",tb2.G0B308 as tb2_G0B308"                                '件数
        strSQL1 += ",tb2.G0B309 as tb2_G0B309"                                '金額
        strSQL1 += ",tb2.G0B310 as tb2_G0B310"                                '件数
        strSQL1 += ",tb2.G0B312 as tb2_G0B312"                                '金額
        strSQL1 += ",tb2.G0B311 as tb2_G0B311"                                '件数
        strSQL1 += ",tb2.G0B313 as tb2_G0B313"                                '金額
        strSQL1 += ",tb2.G0B314 as tb2_G0B314"                                '件数
        strSQL1 += ",tb2.G0B323 as tb2_G0B323"                                '金額
        strSQL1 += ",tb2.G0B321 as tb2_G0B321"                                '件数
        strSQL1 += ",tb2.G0B322 as tb2_G0B322"                                '金額
        strSQL1 += ",tb2.G0B318 as tb2_G0B318"                                '件数
        strSQL1 += ",tb2.G0B319 as tb2_G0B319"                                '金額
        strSQL1 += ",tb2.G0B320 as tb2_G0B320"                                '金額
        strSQL1 += ",tb2.G0B315 as tb2_G0B315"                                '件数
        strSQL1 += ",tb2.G0B255 as tb2_G0B255"                                '件数
        strSQL1 += ",tb2.G0B316 as tb2_G0B316"                                '件数
        strSQL1 += ",tb2.G0B254 as tb2_G0B254"                                '件数
        strSQL1 += ",tb2.G0B317 as tb2_G0B317"                                '件数
        strSQL1 += ",tb2.G0B474 as tb2_G0B474"                                '件数
        strSQL1 += ",tb2.G0B475 as tb2_G0B475"                                '件数
        strSQL1 += ", hm1.TNM as hm1_TNM"                                      '保険者マスタ.都道府県名
        strSQL1 += ", hm1.HNM as hm1_HNM"                                      '保険者マスタ.保険者名
        strSQL1 += ", tm1.TNM as tm1_TNM"                                      '都道府県ﾏｽﾀ.都道府県名
        ' Prefers the old insurer code when it is greater than zero, otherwise the current code.
        ' Either is formatted as three digits with leading zeros and no padding space, so 7
        ' becomes "007".
        strSQL1 += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"      '保険者マスタ.保険者番号
        strSQL1 += ", jm1.印刷F as jm1_印刷F"                              '状況県F.出力フラグ
        strSQL1 += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"                        '状況県F.チェック済日付
        ' Only the time of day is taken from the check time, formatted as 24-hour hours, minutes
        ' and seconds.
        strSQL1 += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"  '状況県F.チェック済時間
        strSQL1 += ", gm1.GENGO as gm1_GENGO"                                   '元号マスター.元号
        strSQL1 += ", gm1.SDATE as gm1_SDATE"                                   '元号マスター.開始日

        strSQL1 += ", gm2.GENGO as gm2_GENGO"                                   '元号マスター.元号
        strSQL1 += ", gm2.SDATE as gm2_SDATE"                                   '元号マスター.開始日

        strSQL1 += ", gm3.GENGO as gm3_GENGO"                                   '元号マスター.元号
        strSQL1 += ", gm3.SDATE as gm3_SDATE"                                   '元号マスター.開始日

        '処理月により年齢計算月を作成
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The chosen month is embedded as a quoted literal using the Date's default string form
        ' under the current culture, unlike the yyyyMMdd form used in the era join below. In the
        ' condition above, And binds tighter than Or, so the test reads (1 to 299) or 0 or 999.
        ' Insurer 150, 0 or 999 steps back three months; insurer 300 steps back two.
        strSQL1 += ",'" & stuki & "' as stuki"

        strSQL1 += " from GETUB0 as tb1"
        ' The inner join keeps only rows that exist in both monthly tables for the same
        ' prefecture, insurer, fiscal year and month. A row missing from either table yields no
        ' report row.
        strSQL1 += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        ' The master tables are left-joined, so a missing master row leaves its name columns null
        ' instead of dropping the data row.
        strSQL1 += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL1 += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column makes the subquery return distinct rows. Only status
        ' rows for insurer 000 and division 'G' match, and each distinct status row found for the
        ' month and prefecture is joined to the data row.
        strSQL1 += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' Each era join picks the era row whose start and end, compared as yyyyMMdd strings,
        ' contain the given date. gm1 uses the fiscal year date, gm2 the processing month and gm3
        ' the month computed above. If no era covers a date, its columns are null.
        strSQL1 += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL1 += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL1 += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' Rows are limited to the session's fiscal year, month and prefecture, and to insurer 999.
        ' The gikbn1 value is written into the SQL as a constant. With 0, the row must also match
        ' the session insurer number, so rows come back only when that number is 999. With 1, the
        ' insurer master's SEL flag for that row must equal 1.
        strSQL1 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and   tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'  " & " and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " &
        " and   (tb1.HCD = 999)  " & " and   ((" & " " & gikbn1.ToString & " = 0   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")  " & " or  ( " & gikbn1.ToString & "= 1   and    (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1))"

        ' With the insurer fixed at 999, this ordering only affects rows that differ in the joined
        ' status or era columns.
        strSQL1 += " ORDER BY tb1.hcd "
        strSQL1 += ";"

        Return strSQL1
    End Function

    ''' <summary>
    ''' Builds an inline script that shows both texts in one alert, separated by a JavaScript
    ''' newline escape. Each part is escaped with JavaScriptStringEncode, so quotes or backslashes
    ''' in an exception message cannot end the single-quoted string early. The script is written
    ''' straight into the response output.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim script As String = "<script language=javascript>"

        script = script & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        script = script & "</script>"
        Response.Write(script)

    End Sub

End Class
