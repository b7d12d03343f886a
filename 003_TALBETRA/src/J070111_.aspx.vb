' Builds a PDF report for the session's selection. On load, the page copies the session's "Param"
' structure into fields, then Sql_Select_Set builds one SELECT from those fields. The page runs
' that SELECT through OdbcDbIf and binds the first result table to the J070111印.rdlc local report.
' The rendered bytes go straight to the response as application/pdf. The fields must be filled
' before Sql_Select_Set runs, because it reads them rather than taking arguments. Response.End
' finishes the request by throwing, so the first Catch absorbs that, other failures become a
' browser alert, and Finally always disconnects.
Imports System
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

''' <summary>
''' A page with no visible output of its own: the whole request is served from Page_Load, and the
''' fields below are per-request copies of session values.
''' </summary>
Public Class J070111印
    Inherits System.Web.UI.Page

    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer                       'DIVｾｯﾄ
    Dim gmenu As String                         'ﾒﾆｭｰ&MEMO
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String                      '種別(特健・後期：タブ押下種別)
    Dim gskbn2 As String                      '抽出用種別(特健・後期：指定コース)
    Dim gskbn3 As String                      '抽出用種別(特健・後期：指定コース(Ａ・Ｂ統合用))
    Dim gchkkey As String                     'チェック用キー
    ''' <summary>
    ''' Declared with upper bound 8, so the array holds nine elements, indices 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String                  '処理済？

    Dim cm As New ClsCommon()
    ''' <summary>
    ''' pm starts as a new Param_Struct and is replaced in Page_Load by the session's "Param" value;
    ''' every g field below is copied out of it.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '********************************
        '** セッション値の取得
        '********************************
        If Session("Param") Is Nothing Then
            ' Redirect with only a URL ends the response, so the copying below runs only when the
            ' session holds Param.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' CType needs the session value to be a ClsCommon.Param_Struct; this cast sits outside
            ' the Try below, so a failure here is not reported through JMsgBox.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These copies must happen before Sql_Select_Set is called, since that function builds its
        ' SQL from these fields alone.
        guserid = pm.guserid                            'ユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ      '導入主キー:都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ            '導入主キー:保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                              '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                '年度
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Concatenates fixed-width pieces, for example year 2019, month 2020-03, prefecture 5,
        ' insurer 301 and div 1 give "2019"+"202003"+"05"+"301"+"01" = "20192020030530101"; d2/d3
        ' only pad, so larger numbers make the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & _
                  gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & _
                  gdiv.ToString("d2")

        ' Physical path of the application root, used below to locate the .rdlc file.
        Dim serverPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' Created before the Try so that Finally can call Disconnect even when Connect itself
        ' fails.
        Dim odbcDB As New OdbcDbIf                'クラス定義
        Dim ds As New DataSet("DataSet1")          'データセットテーブル
        Dim rds As New ReportDataSource()          'データソース
        Dim strSQL1 As String

        '*********************
        'SQL
        '*********************
        strSQL1 = Sql_Select_Set()

        ' One Try covers connecting, querying, rendering and writing, so any failure in that chain
        ' ends in the same Catch and Finally.
        Try
            'DB接続
#If DEBUG Then
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
#Else
                 odbcDB.Connect("kokuho","kokuho", "kokuho",-1)
#End If

            'SQL発行
            ds = odbcDB.ExecuteSql3(strSQL1, -1)

            'Report設定
            ReportViewer1.Reset()
            ' Reset clears any earlier report state before the path and data source are set, so
            ' only the one data source added below is bound.
            ReportViewer1.LocalReport.ReportPath = serverPath & "J070111印.rdlc"
            ' The ReportDataSource name must equal the dataset name defined inside the .rdlc, or
            ' rendering fails to find its data.
            rds.Name = "DataSet1"
            ' Only the first table is bound; the column aliases produced by Sql_Select_Set (tb1_…,
            ' Wareki…, hm1_…, gm1_… and so on) are the field names the report reads.
            rds.Value = ds.Tables(0)

            'Report設定（データセット）
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'Report出力（PDF）
            Dim bytes() As Byte
            ' Render returns the whole document as one byte array; Nothing means default PDF
            ' device settings.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing)

            ''ブラウザーに出力
            Response.ContentType = "Application/pdf"
            ' The PDF bytes are written raw, so nothing else may be written to the response before
            ' this point for the file to open cleanly.
            Response.BinaryWrite(bytes)

            ' Response.End stops the request by raising ThreadAbortException, which the next Catch
            ' absorbs so a successful download is not shown as an error.
            Response.End()

            '処理終了
            ds.Dispose()
            rds = Nothing
        Catch ex1 As System.Threading.ThreadAbortException
            'Response.End() でスレッドは中断されます（ThreadAbortException例外発生）
        Catch ex As Exception
            ' Any other failure, such as connect, SQL or render errors, is written into the
            ' response as an alert carrying the method name and the exception message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path, including the ThreadAbortException raised by Response.End.
            odbcDB.Disconnect()
        End Try
    End Sub

#Region "関数"
    '*******************************************************************************
    '処理概要：帳票用の情報抽出
    '  戻り地：SQL文字列
    '   引数：なし
    '   備考：なし
    '*******************************************************************************
    Private Function Sql_Select_Set() As String
        ' The statement is built by appending text, with each selected column aliased as source
        ' alias plus underscore plus column name so names from tb1, hm1, jm1 and gm1–gm3 cannot
        ' collide.
        Dim strSQL1 As String = ""

        '<<SELECT>>
        strSQL1 = "select "
        '社保・国保組合データ項目設定
        strSQL1 = strSQL1 & " tb1.NENDO as tb1_NENDO"
        strSQL1 = strSQL1 & ",tb1.TCD as tb1_TCD"
        strSQL1 = strSQL1 & ",tb1.HCD as tb1_HCD"
        strSQL1 = strSQL1 & ",tb1.J0011 as tb1_J0011"         '平成年度（当年度）
        strSQL1 = strSQL1 & ",tb1.J0012 as tb1_J0012"         '平成年度（当年度の翌年度）
        strSQL1 = strSQL1 & ",tb1.J0013 as tb1_J0013"         '平成年度（当年度の翌々年度）
        strSQL1 = strSQL1 & ",tb1.J0014 as tb1_J0014"         '平成年度（当年度の翌々翌年度）
        strSQL1 = strSQL1 & ",tb1.J0015 as tb1_J0015"         '平成年度（当年度の４年度後）
        strSQL1 = strSQL1 & ",tb1.J0016 as tb1_J0016"      '平成　年度（当年度の５年度後）
        strSQL1 = strSQL1 & ",tb1.J0017 as tb1_J0017"      '平成　年度（当年度の前年度）
        strSQL1 = strSQL1 & ",tb1.J0018 as tb1_J0018"      '平成　年度（当年度の翌々年度）
        strSQL1 = strSQL1 & ",tb1.J0019 as tb1_J0019"      '平成　年度（当年度の４年度後）
        strSQL1 = strSQL1 & ",tb1.J0021 as tb1_J0021"         '支出額
        strSQL1 = strSQL1 & ",tb1.J0022 as tb1_J0022"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0023 as tb1_J0023"         '　基準額
        ' J0029 sits between J0023 and J0024 in the list; the report binds by alias, not by column
        ' position, so reordering these lines does not change the output.
        strSQL1 = strSQL1 & ",tb1.J0029 as tb1_J0029"         '　平均保険料の全国調整係数（Ａ′）
        strSQL1 = strSQL1 & ",tb1.J0024 as tb1_J0024"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0025 as tb1_J0025"         '　療養給付費・高額療養費（Ｂ）
        strSQL1 = strSQL1 & ",tb1.J0026 as tb1_J0026"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0027 as tb1_J0027"         '　療養給付費・高額療養費（Ｃ）
        strSQL1 = strSQL1 & ",tb1.J0028 as tb1_J0028"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0031 as tb1_J0031"         '支出額
        strSQL1 = strSQL1 & ",tb1.J0032 as tb1_J0032"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0033 as tb1_J0033"         '　基準額
        strSQL1 = strSQL1 & ",tb1.J0039 as tb1_J0039"         '　平均保険料の全国調整係数（Ａ′）
        strSQL1 = strSQL1 & ",tb1.J0034 as tb1_J0034"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0035 as tb1_J0035"         '　療養給付費・高額療養費（Ｂ）
        strSQL1 = strSQL1 & ",tb1.J0036 as tb1_J0036"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0037 as tb1_J0037"         '　療養給付費・高額療養費（Ｃ）
        strSQL1 = strSQL1 & ",tb1.J0038 as tb1_J0038"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0041 as tb1_J0041"         '支出額
        strSQL1 = strSQL1 & ",tb1.J0042 as tb1_J0042"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0043 as tb1_J0043"         '　基準額
        strSQL1 = strSQL1 & ",tb1.J0049 as tb1_J0049"         '　平均保険料の全国調整係数（Ａ′）
        strSQL1 = strSQL1 & ",tb1.J0044 as tb1_J0044"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0045 as tb1_J0045"         '　療養給付費・高額療養費（Ｂ）
        strSQL1 = strSQL1 & ",tb1.J0046 as tb1_J0046"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0047 as tb1_J0047"         '　療養給付費・高額療養費（Ｃ）
        strSQL1 = strSQL1 & ",tb1.J0048 as tb1_J0048"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0051 as tb1_J0051"         '支出額
        strSQL1 = strSQL1 & ",tb1.J0052 as tb1_J0052"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0053 as tb1_J0053"         '　基準額
        strSQL1 = strSQL1 & ",tb1.J0059 as tb1_J0059"         '　平均保険料の全国調整係数（Ａ′）
        strSQL1 = strSQL1 & ",tb1.J0054 as tb1_J0054"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0055 as tb1_J0055"         '　療養給付費・高額療養費（Ｂ）
        strSQL1 = strSQL1 & ",tb1.J0056 as tb1_J0056"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0057 as tb1_J0057"         '　療養給付費・高額療養費（Ｃ）
        strSQL1 = strSQL1 & ",tb1.J0058 as tb1_J0058"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0061 as tb1_J0061"         '精算医療費
        strSQL1 = strSQL1 & ",tb1.J0062 as tb1_J0062"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0071 as tb1_J0071"         '支出額
        strSQL1 = strSQL1 & ",tb1.J0072 as tb1_J0072"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0073 as tb1_J0073"         '　基準額
        strSQL1 = strSQL1 & ",tb1.J0075 as tb1_J0075"         '　平均保険料の全国調整係数（Ａ′）
        strSQL1 = strSQL1 & ",tb1.J0076 as tb1_J0076"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0078 as tb1_J0078"         '　低所得者数分
        strSQL1 = strSQL1 & ",tb1.J0079 as tb1_J0079"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0081 as tb1_J0081"         '支出額
        strSQL1 = strSQL1 & ",tb1.J0082 as tb1_J0082"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0083 as tb1_J0083"         '　基準額
        strSQL1 = strSQL1 & ",tb1.J0085 as tb1_J0085"         '　平均保険料の全国調整係数（Ａ′）
        strSQL1 = strSQL1 & ",tb1.J0086 as tb1_J0086"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0088 as tb1_J0088"         '　低所得者数分
        strSQL1 = strSQL1 & ",tb1.J0089 as tb1_J0089"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0091 as tb1_J0091"         '支出額
        strSQL1 = strSQL1 & ",tb1.J0092 as tb1_J0092"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0093 as tb1_J0093"         '　基準額
        strSQL1 = strSQL1 & ",tb1.J0095 as tb1_J0095"         '　平均保険料の全国調整係数（Ａ′）
        strSQL1 = strSQL1 & ",tb1.J0096 as tb1_J0096"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0098 as tb1_J0098"         '　低所得者数分
        strSQL1 = strSQL1 & ",tb1.J0099 as tb1_J0099"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0101 as tb1_J0101"         '精算医療費
        strSQL1 = strSQL1 & ",tb1.J0102 as tb1_J0102"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0103 as tb1_J0103"         '　精算時の基準額
        strSQL1 = strSQL1 & ",tb1.J0105 as tb1_J0105"         '　平均保険料の全国調整係数（Ａ′）
        strSQL1 = strSQL1 & ",tb1.J0106 as tb1_J0106"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0108 as tb1_J0108"         '　低所得者数分
        strSQL1 = strSQL1 & ",tb1.J0109 as tb1_J0109"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0111 as tb1_J0111"         '支出額
        strSQL1 = strSQL1 & ",tb1.J0112 as tb1_J0112"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0113 as tb1_J0113"         '　基準額
        strSQL1 = strSQL1 & ",tb1.J0115 as tb1_J0115"         '　平均保険料の全国調整係数（Ａ′）
        strSQL1 = strSQL1 & ",tb1.J0116 as tb1_J0116"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0118 as tb1_J0118"         '　低所得者数分
        strSQL1 = strSQL1 & ",tb1.J0119 as tb1_J0119"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0121 as tb1_J0121"         '精算医療費
        strSQL1 = strSQL1 & ",tb1.J0122 as tb1_J0122"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0131 as tb1_J0131"         '（国保組合）　支出額
        strSQL1 = strSQL1 & ",tb1.J0132 as tb1_J0132"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0133 as tb1_J0133"         '　基準額
        strSQL1 = strSQL1 & ",tb1.J0139 as tb1_J0139"         '　平均保険料の全国調整係数（Ａ′）
        strSQL1 = strSQL1 & ",tb1.J0134 as tb1_J0134"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0135 as tb1_J0135"         '　療養給付費・高額療養費（Ｂ）
        strSQL1 = strSQL1 & ",tb1.J0136 as tb1_J0136"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0137 as tb1_J0137"         '　療養給付費・高額療養費（Ｃ）
        strSQL1 = strSQL1 & ",tb1.J0138 as tb1_J0138"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0141 as tb1_J0141"         '（国保組合）　支出額
        strSQL1 = strSQL1 & ",tb1.J0142 as tb1_J0142"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0143 as tb1_J0143"         '　基準額
        strSQL1 = strSQL1 & ",tb1.J0149 as tb1_J0149"         '　平均保険料の全国調整係数（Ａ′）
        strSQL1 = strSQL1 & ",tb1.J0144 as tb1_J0144"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0145 as tb1_J0145"         '　療養給付費・高額療養費（Ｂ）
        strSQL1 = strSQL1 & ",tb1.J0146 as tb1_J0146"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0147 as tb1_J0147"         '　療養給付費・高額療養費（Ｃ）
        strSQL1 = strSQL1 & ",tb1.J0148 as tb1_J0148"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0151 as tb1_J0151"         '（国保組合）　精算医療費
        strSQL1 = strSQL1 & ",tb1.J0152 as tb1_J0152"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0161 as tb1_J0161"         '（退職被保険者）　支出額
        strSQL1 = strSQL1 & ",tb1.J0162 as tb1_J0162"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0163 as tb1_J0163"         '　基準額
        strSQL1 = strSQL1 & ",tb1.J0165 as tb1_J0165"         '　平均保険料の全国調整係数（Ａ′）
        strSQL1 = strSQL1 & ",tb1.J0166 as tb1_J0166"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0167 as tb1_J0167"         '　療養給付費・高額療養費（Ｂ）
        strSQL1 = strSQL1 & ",tb1.J0168 as tb1_J0168"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0169 as tb1_J0169"         '　療養給付費・高額療養費（Ｃ）
        strSQL1 = strSQL1 & ",tb1.J0171 as tb1_J0171"         '（退職被保険者）　支出額
        strSQL1 = strSQL1 & ",tb1.J0172 as tb1_J0172"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0173 as tb1_J0173"         '　基準額
        strSQL1 = strSQL1 & ",tb1.J0175 as tb1_J0175"         '　平均保険料の全国調整係数（Ａ′）
        strSQL1 = strSQL1 & ",tb1.J0176 as tb1_J0176"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0177 as tb1_J0177"         '　療養給付費・高額療養費（Ｂ）
        strSQL1 = strSQL1 & ",tb1.J0178 as tb1_J0178"         '　　国庫負担率（%）
        strSQL1 = strSQL1 & ",tb1.J0179 as tb1_J0179"         '　療養給付費・高額療養費（Ｃ）
        strSQL1 = strSQL1 & ",tb1.J0181 as tb1_J0181"         '（退職被保険者）　精算医療費
        strSQL1 = strSQL1 & ",tb1.J0182 as tb1_J0182"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0191 as tb1_J0191"         '（国保組合）　支出額
        strSQL1 = strSQL1 & ",tb1.J0192 as tb1_J0192"         '　国庫負担額（Ａ）
        strSQL1 = strSQL1 & ",tb1.J0193 as tb1_J0193"         '　基準額
        strSQL1 = strSQL1 & ",tb1.J0001 as tb1_J0001"         '　registno
        strSQL1 = strSQL1 & ",tb1.J0063 as tb1_J0063"         ' deleteflg
        strSQL1 = strSQL1 & ",tb1.J0123 as tb1_J0123"         '　削除事業主体

        '<その他 項目設定>
        strSQL1 = strSQL1 & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        '=== 和暦 等
        strSQL1 = strSQL1 & ",'" & cm.GetWareki(gﾈﾝﾄﾞ) _
                                    .Replace(" ", "") & "' as Wareki"
        ' Each WarekiN column is a constant: cm.GetWareki's text for gﾈﾝﾄﾞ shifted by N years,
        ' spaces removed and quoted, so every row carries the same value; with gﾈﾝﾄﾞ 2019-04-01,
        ' Wareki1 uses 2020-04-01.
        strSQL1 = strSQL1 & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)) _
                                    .Replace(" ", "") & "' as Wareki1"
        strSQL1 = strSQL1 & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)) _
                                    .Replace(" ", "") & "' as Wareki2"
        strSQL1 = strSQL1 & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)) _
                                    .Replace(" ", "") & "' as Wareki3"
        strSQL1 = strSQL1 & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)) _
                                    .Replace(" ", "") & "' as Wareki4"
        strSQL1 = strSQL1 & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)) _
                                    .Replace(" ", "") & "' as Wareki5"

        ' Wareki01 to Wareki05 step backwards instead, so 2019-04-01 gives 2018-04-01 for Wareki01
        ' and 2014-04-01 for Wareki05.
        strSQL1 = strSQL1 & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)) _
                                    .Replace(" ", "") & "' as Wareki01"
        strSQL1 = strSQL1 & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)) _
                                    .Replace(" ", "") & "' as Wareki02"
        strSQL1 = strSQL1 & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)) _
                                    .Replace(" ", "") & "' as Wareki03"
        strSQL1 = strSQL1 & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)) _
                                    .Replace(" ", "") & "' as Wareki04"
        strSQL1 = strSQL1 & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)) _
                                    .Replace(" ", "") & "' as Wareki05"

        ' hm1 and tm1 come from left joins below, so these columns are null when a tb1 row has no
        ' matching master row.
        strSQL1 = strSQL1 & ", hm1.TNM as hm1_TNM"      '都道府県名
        strSQL1 = strSQL1 & ", hm1.HNM as hm1_HNM"      '保険者名
        strSQL1 = strSQL1 & ", tm1.TNM as tm1_TNM"      '都道府県名
        ' Uses oldhcd when it is greater than zero, otherwise hcd; 'FM000' pads to three digits
        ' without a leading space, so hcd 45 with oldhcd 0 gives "045" and oldhcd 12 gives "012".
        strSQL1 = strSQL1 & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"    '保険者番号

        ' jm1 is the grouped 状況F subquery joined below on year, prefecture, insurer and DIV 'J'.
        strSQL1 = strSQL1 & ", jm1.印刷F as jm1_印刷F"  '印刷F
        strSQL1 = strSQL1 & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"  '状況F:ﾁｪｯｸ日付
        strSQL1 = strSQL1 & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"  '状況F:ﾁｪｯｸ時間

        '元号・開始日取得
        strSQL1 = strSQL1 & ", gm1.GENGO as gm1_GENGO"    '元号
        ' gm1, gm2 and gm3 are the GENGO rows matched for gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki respectively,
        ' through the joins further down.
        strSQL1 = strSQL1 & ", gm1.SDATE as gm1_SDATE"    '開始日

        strSQL1 = strSQL1 & ", gm2.GENGO as gm2_GENGO"    '元号
        strSQL1 = strSQL1 & ", gm2.SDATE as gm2_SDATE"    '開始日

        strSQL1 = strSQL1 & ", gm3.GENGO as gm3_GENGO"    '元号
        strSQL1 = strSQL1 & ", gm3.SDATE as gm3_SDATE"    '開始日


        ' stuki is also used by the gm3 join, so it must be set before the FROM part is appended.
        Dim stuki As Date
        ' And binds tighter than Or, so the test is (1 to 299) or 0 or 999; with gﾈﾝｹﾞﾂ
        ' 2020-03-01, insurer 150 gives 2019-12-01 and insurer 301 gives 2020-01-01.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                    DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))                 'DateAdd()：日付に加算して日付を返す

        ' Here stuki is turned into text with the default date format of the current culture,
        ' unlike the gm3 join, which uses yyyyMMdd.
        strSQL1 = strSQL1 & ",'" & stuki & "' as stuki"       '取得年月

        ' Only gskbn1 "7111" fills the title columns; any other value yields empty strings, while
        ' the WHERE clause still filters tb1.KBN by that value.
        Select Case gskbn1
            Case "7111"
                strSQL1 = strSQL1 & ",'" & "様式第７－１（その１－１）" & "' as 様式名"
                strSQL1 = strSQL1 & ",'" & "（国保組合従来分（平成27年度以前分再掲）/一般分）" & "' as 対象年度"
            Case Else
                strSQL1 = strSQL1 & ",'" & "" & "' as 様式名"
                strSQL1 = strSQL1 & ",'" & "" & "' as 対象年度"
        End Select

        '<<FROM>>
        strSQL1 = strSQL1 & " from JISY08K7 as tb1"

        ''社保・国保組合データ

        '<その他>
        strSQL1 = strSQL1 & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"       '保険者マスタ
        ' Left joins keep every tb1 row even when the insurer or prefecture master has no entry.
        strSQL1 = strSQL1 & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"       '都道府県ﾏｽﾀ

        ''状況F
        strSQL1 = strSQL1 & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"


        '年度・年月・取得年月から元号取得
        strSQL1 = strSQL1 & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Each GENGO join picks the row whose SDATE..EDATE range contains the date, passed as
        ' eight-digit yyyyMMdd text; if no range matches, the gm columns are null.
        strSQL1 = strSQL1 & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL1 = strSQL1 & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        '抽込条件
        strSQL1 = strSQL1 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                 & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                 & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                 & " and   " & gikbn1.ToString & " = 0) or" _
                 & " (" _
                 & " (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " _
                 & " and   " & gikbn1.ToString & "= 1))" _
                 & "  and  tb1.HCD between 300 and 887 " _
                 & " and  tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"

        ' Rows are limited by the WHERE clause above: gikbn1 0 selects only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
        ' gikbn1 1 selects every insurer whose master SEL is 1, and other values match neither.
        ' HCD must also lie in 300..887 and KBN must equal gskbn1, with its quotes doubled. For
        ' example, gikbn1 0 with insurer 150 returns no rows.
        strSQL1 = strSQL1 & " " & " order by tb1.hcd"

        ' A single statement, so ExecuteSql3 is expected to yield one table, which is Tables(0) in
        ' Page_Load.
        strSQL1 = strSQL1 & ";"

        Return strSQL1
    End Function


    '***************************
    '***** ﾒｯｾｰｼﾞボックス *******
    '***************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim s As String
        ' Builds an inline script that shows both messages in one alert.
        s = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks so the messages cannot end the
        ' alert string early; the VB literal "\n" is two characters, which JavaScript reads as a
        ' newline between them.
        s = s & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        s = s & "</script>"
        ' Response.Write adds the script to the output buffer, so in Page_Load it comes before the
        ' page's own markup.
        Response.Write(s)
    End Sub

#End Region

End Class
