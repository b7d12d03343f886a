' Produces a PDF report for one month of summary data. On each load it copies the login-session
' parameters into page fields, and Sql_Select_Set builds its query from those fields. The query
' joins the monthly table GETUB0 with GETUB02 and with insurer, prefecture, status, author and era
' masters. The query runs over ODBC, and the first result table feeds the local report
' GB0印71.rdlc, which is rendered to PDF and written straight to the response. Errors are shown to
' the user through JMsgBox as a browser alert.
Imports System.Web.UI
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

Public Class GB0印71
    Inherits System.Web.UI.Page
    Dim guserid As String
    ''' <summary>
    ''' Prefecture number. It is inserted into the query unpadded and into gchkkey padded to two
    ''' digits.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' gﾈﾝｹﾞﾂ is the target month and gﾈﾝﾄﾞ the target fiscal year, both held as Dates. The query
    ''' filters on them and also uses them to look up the matching era rows.
    ''' </summary>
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
    ''' <summary>
    ''' Set in Page_Load as the gﾈﾝﾄﾞ year, the gﾈﾝｹﾞﾂ yyyyMM, a two-digit prefecture, a three-digit
    ''' insurer and a two-digit gdiv. For example, 2023, 2023-05, prefecture 5, insurer 7 and div 1
    ''' give "20232023050500701".
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' Upper bound 8, so the array holds nine strings at indices 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Overwritten in Page_Load by the structure stored in Session("Param").
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Every request renders the report again, because nothing checks IsPostBack. The fields must
    ''' be filled before Sql_Select_Set runs, since the query text is built from them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim wrpt As String
        Dim dbif As OdbcDbIf
        Dim myDs As DataSet
        Dim rds As ReportDataSource
        Dim Sql_Select As String

        If Session("Param") Is Nothing Then
            ' A one-argument Redirect ends the response, so the code below runs only when the
            ' session still holds Param.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '変数設定
        guserid = pm.guserid
        ' These copies must happen before Sql_Select_Set is called, because the query reads the
        ' fields rather than pm.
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

        '更新チェック用
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'レポートファイルの物理ファイル名を取得
        wrpt = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        'データベースへ接続
        dbif = New OdbcDbIf
        ' This placeholder is replaced by the ExecuteSql3 result. It keeps myDs non-null, so the
        ' Finally block's Dispose still has an object if Connect throws.
        myDs = New DataSet("DataSet1")
        rds = New ReportDataSource

        'SQL文
        Sql_Select = Sql_Select_Set()

        Try
            ' The connection must be open before ExecuteSql3. Finally disconnects whether the
            ' query succeeds or fails.
            dbif.Connect("kokuho", "kokuho", "kokuho", -1)

            myDs = dbif.ExecuteSql3(Sql_Select, -1)

            ' Reset clears any earlier report definition and data sources, so exactly one DataSet1
            ' source is attached below.
            ReportViewer1.Reset()

            'ReportViewerの設定
            ReportViewer1.LocalReport.ReportPath = wrpt & "GB0印71.rdlc"
            'データセットを設定
            rds.Name = "DataSet1"
            ' Only the first table of the result is bound. The source name set above must match
            ' the dataset name defined in the .rdlc file.
            rds.Value = myDs.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rds)

            'レポートフォームの変数へPDFデータをセットする
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' The raw PDF bytes replace the page output, so the browser shows the report instead
            ' of the page's markup.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException. The empty Catch for
            ' that type keeps it from reaching JMsgBox, and Finally still runs.
            Response.End()

            rds = Nothing
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, such as a connection, SQL or rendering error, is reported as an
            ' alert. Exit Sub still passes through Finally.
            Call JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            dbif.Disconnect()
            ' This disposes either the placeholder DataSet or the one returned by ExecuteSql3,
            ' whichever myDs holds at that point.
            myDs.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one row per selected insurer, ordered by prefecture then insurer. Every output
    ''' column is prefixed with its table alias (tb1_, tb2_, hm1_ and so on), so same-named columns
    ''' such as hm1.TNM and tm1.TNM stay distinct in the DataTable.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim wstr As String = ""

        '全件
        wstr = "select "
        wstr += " tb1.TUKI as tb1_TUKI"                              '月
        wstr += ",tb1.NENDO as tb1_NENDO"                              '年度
        wstr += ",tb1.TCD as tb1_TCD"                              '都道府県番号
        wstr += ",tb1.HCD as tb1_HCD"                              '保険者番号
        wstr += ",tb1.G0B021 as tb1_G0B021"                              '記録区分
        wstr += ",tb1.G0B022 as tb1_G0B022"                              '対象データ
        wstr += ",tb1.G0B023 as tb1_G0B023"                              '新規データ
        wstr += ",tb1.G0B024 as tb1_G0B024"                              '基準情報データ
        wstr += ",tb1.G0B025 as tb1_G0B025"                              '被保険者数
        wstr += ",tb1.G0B026 as tb1_G0B026"                              '対象者数
        wstr += ",tb1.G0B027 as tb1_G0B027"
        wstr += ",tb1.G0B028 as tb1_G0B028"
        wstr += ",tb1.G0B029 as tb1_G0B029"                              'メタボ人数
        wstr += ",tb1.G0B030 as tb1_G0B030"                              '動機なし人数
        wstr += ",tb1.G0B031 as tb1_G0B031"                              'メタボ予備群人数
        wstr += ",tb1.G0B205 as tb1_G0B205"
        wstr += ",tb1.G0B033 as tb1_G0B033"                              '個別支援実施対象者数　積極的支援者数
        wstr += ",tb1.G0B215 as tb1_G0B215"                              '個別支援実施人数　積極的支援終了者数
        wstr += ",tb1.G0B206 as tb1_G0B206"
        wstr += ",tb1.GYB3_2 as tb1_GYB3_2"
        wstr += ",tb1.GYB4_2 as tb1_GYB4_2"
        wstr += ",tb1.GYB5_2 as tb1_GYB5_2"
        wstr += ",tb1.GYB6_2 as tb1_GYB6_2"
        wstr += ",tb1.G0B035 as tb1_G0B035"                              'メタボ人数割合
        wstr += ",tb1.G0B036 as tb1_G0B036"                              '動機なし人数割合
        wstr += ",tb1.G0B037 as tb1_G0B037"                              'メタボ予備群人数割合
        wstr += ",tb1.G0B038 as tb1_G0B038"
        wstr += ",tb1.G0B039 as tb1_G0B039"
        wstr += ",tb1.G0B040 as tb1_G0B040"
        wstr += ",tb1.G0B041 as tb1_G0B041"                              '個別支援実施対象者数の割合
        wstr += ",tb1.G0B042 as tb1_G0B042"
        wstr += ",tb1.G0B043 as tb1_G0B043"
        wstr += ",tb1.G0B044 as tb1_G0B044"
        wstr += ",tb1.G0B071 as tb1_G0B071"
        wstr += ",tb1.G0B072 as tb1_G0B072"
        wstr += ",tb1.G0B073 as tb1_G0B073"
        wstr += ",tb1.G0B074 as tb1_G0B074"
        wstr += ",tb1.G0B075 as tb1_G0B075"
        wstr += ",tb1.G0B152 as tb1_G0B152"
        wstr += ",tb1.G0B154 as tb1_G0B154"
        wstr += ",tb1.G0B077 as tb1_G0B077"
        wstr += ",tb1.G0B078 as tb1_G0B078"
        wstr += ",tb1.G0B079 as tb1_G0B079"
        wstr += ",tb1.G0B080 as tb1_G0B080"
        wstr += ",tb1.G0B081 as tb1_G0B081"
        wstr += ",tb1.G0B082 as tb1_G0B082"
        wstr += ",tb1.G0B156 as tb1_G0B156"
        wstr += ",tb1.G0B083 as tb1_G0B083"
        wstr += ",tb1.G0B084 as tb1_G0B084"
        wstr += ",tb1.G0B085 as tb1_G0B085"
        wstr += ",tb1.G0B086 as tb1_G0B086"
        wstr += ",tb1.G0B179 as tb1_G0B179"
        wstr += ",tb1.G0B087 as tb1_G0B087"
        wstr += ",tb1.G0B088 as tb1_G0B088"
        wstr += ",tb1.G0B217 as tb1_G0B217"
        wstr += ",tb1.G0B090 as tb1_G0B090"
        wstr += ",tb1.G0B091 as tb1_G0B091"
        wstr += ",tb1.G0B092 as tb1_G0B092"
        wstr += ",tb1.G0B093 as tb1_G0B093"
        wstr += ",tb1.G0B094 as tb1_G0B094"
        wstr += ",tb1.G0B095 as tb1_G0B095"
        wstr += ",tb1.G0B174 as tb1_G0B174"
        wstr += ",tb1.G0B175 as tb1_G0B175"
        wstr += ",tb1.G0B176 as tb1_G0B176"
        wstr += ",tb1.G0B177 as tb1_G0B177"
        wstr += ",tb1.G0B186 as tb1_G0B186"
        wstr += ",tb1.G0B187 as tb1_G0B187"
        wstr += ",tb1.G0B188 as tb1_G0B188"
        wstr += ",tb1.G0B189 as tb1_G0B189"
        wstr += ",tb1.G0B190 as tb1_G0B190"
        wstr += ",tb1.G0B191 as tb1_G0B191"
        wstr += ",tb1.G0B192 as tb1_G0B192"
        wstr += ",tb1.G0B193 as tb1_G0B193"
        wstr += ",tb1.G0B194 as tb1_G0B194"
        wstr += ",tb1.G0B195 as tb1_G0B195"
        wstr += ",tb1.G0B210 as tb1_G0B210"
        wstr += ",tb1.G0B211 as tb1_G0B211"
        wstr += ",tb1.G0B200 as tb1_G0B200"
        wstr += ",tb1.G0B201 as tb1_G0B201"
        wstr += ",tb1.G0B185 as tb1_G0B185"
        wstr += ",tb1.G0B207 as tb1_G0B207"
        wstr += ",tb1.G0B208 as tb1_G0B208"
        wstr += ",tb1.G0B209 as tb1_G0B209"
        wstr += ",tb1.G0B212 as tb1_G0B212"
        wstr += ",tb1.G0B213 as tb1_G0B213"
        wstr += ",tb1.G0B214 as tb1_G0B214"
        wstr += ",tb1.G0B216 as tb1_G0B216"
        wstr += ",tb1.G0B218 as tb1_G0B218"
        wstr += ",tb1.G0B219 as tb1_G0B219"
        wstr += ",tb1.MSG101 as tb1_MSG101"                              '点検
        wstr += ",tb1.MSG102 as tb1_MSG102"                              '点検
        wstr += ",tb1.MSG103 as tb1_MSG103"                              '点検

        ' GETUB02 columns follow. They come from the inner join on TCD, HCD, NENDO and TUKI, so a
        ' GETUB0 row with no GETUB02 partner is dropped from the report.
        wstr += ",tb2.G0B231 as tb2_G0B231"                              '人数 -  特定検診受診者数（項目無しの人数）
        wstr += ",tb2.G0B260 as tb2_G0B260"                              '人数 -  特定検診未受診者数
        wstr += ",tb2.G0B220 as tb2_G0B220"                              '人数 - 特定健診結果からのメタボリックシンドローム該当者及び予備群の状況（特定検診の結果から把握）
        wstr += ",tb2.G0B221 as tb2_G0B221"                              '人数 - 非該当者
        wstr += ",tb2.G0B222 as tb2_G0B222"                              '人数 - 該当者
        wstr += ",tb2.G0B223 as tb2_G0B223"                              '人数 - 予備群
        wstr += ",tb2.G0B224 as tb2_G0B224"                              '人数 - 医療レセプトからのメタボリックシンドローム該当者及び予備群の状況（特定検診積極的支援のレセプト（重複分を含む））
        wstr += ",tb2.G0B225 as tb2_G0B225"                              '人数 - 該当者
        wstr += ",tb2.G0B226 as tb2_G0B226"                              '人数 - 予備群
        wstr += ",tb2.G0B228 as tb2_G0B228"                              '人数 - 分類標準該当計（重複組み合わせの特定検診受診者数）
        wstr += ",tb2.G0B229 as tb2_G0B229"                              '人数 - 分類標準該当計（重複組み合わせの特定検診未受診者数）
        wstr += ",tb2.G0B232 as tb2_G0B232"                              '人数 - 分類標準非該当計（予備群の保健指導レベルにより）
        wstr += ",tb2.G0B233 as tb2_G0B233"                              '人数 - 分類標準非該当計（予備群の積極的支援対象者数－終了者）
        wstr += ",tb2.G0B234 as tb2_G0B234"                              '人数 - 分類標準非該当計（改善なしの保健指導レベルにより）
        wstr += ",tb2.G0B235 as tb2_G0B235"                              '人数 - 分類標準非該当計（改善なしの積極的支援対象者数－終了者）
        wstr += ",tb2.G0B236 as tb2_G0B236"                              '人数 - 分類標準非該当計（非該当者の保健指導レベルにより）
        wstr += ",tb2.G0B237 as tb2_G0B237"                              '人数 - 分類標準非該当計（非該当者の積極的支援対象者数－終了者）
        wstr += ",tb2.G0B238 as tb2_G0B238"                              '人数 - 分類標準非該当計（非受診者の積極的支援対象者数－終了者）
        wstr += ",tb2.G0B239 as tb2_G0B239"                              '人数 - 非該当計（予備群の保健指導レベルにより）
        wstr += ",tb2.G0B240 as tb2_G0B240"                              '人数 - 非該当計（予備群の積極的支援対象者数－終了者）
        wstr += ",tb2.G0B241 as tb2_G0B241"                              '人数 - 非該当計（非該当者の保健指導レベルにより）
        wstr += ",tb2.G0B242 as tb2_G0B242"                              '人数 - 非該当計（非該当者の積極的支援対象者数－終了者）
        wstr += ",tb2.G0B243 as tb2_G0B243"                              '人数 - 非該当計（非受診者の積極的支援対象者数－終了者）
        wstr += ",tb2.G0B244 as tb2_G0B244"                              '人数 - 非該当計(特定検診結果がない保健指導レベルにより）
        wstr += ",tb2.G0B246 as tb2_G0B246"                              '人数 - 未受診レセプト２号（特定検診未受診者の無保健指導レベルにより）
        wstr += ",tb2.G0B247 as tb2_G0B247"                              '人数 - 未受診レセプト２号（特定検診未受診者の積極的支援対象者－終了者）
        wstr += ",tb2.G0B248 as tb2_G0B248"                              '人数 - 未受診レセプト２号（特定検診未受診者の動機付け支援レベルにより）
        wstr += ",tb2.G0B249 as tb2_G0B249"                              '人数 - 未受診レセプト２号（特定検診未受診者の情報提供レベルにより）
        wstr += ",tb2.G0B250 as tb2_G0B250"                              '人数 - 未受診レセプト２号（特定検診未受診者の未確定レベルにより）
        wstr += ",tb2.G0B251 as tb2_G0B251"                              '人数 - 未受診レセプト２号（特定検診未受診者の腹囲・BMIからのレベルにより）
        wstr += ",tb2.G0B252 as tb2_G0B252"                              '人数 - 未受診レセプト３号（特定検診未受診者の無保健指導レベルにより）
        wstr += ",tb2.G0B253 as tb2_G0B253"                              '人数 - 未受診レセプト３号（特定検診未受診者の積極的支援対象者－終了者）
        wstr += ",tb2.G0B254 as tb2_G0B254"                              '人数 - 未受診レセプト３号（特定検診未受診者の動機付け支援レベルにより）
        wstr += ",tb2.G0B255 as tb2_G0B255"                              '人数 - 未受診レセプト３号（特定検診未受診者の情報提供レベルにより）
        wstr += ",tb2.G0B256 as tb2_G0B256"                              '人数 - 未受診レセプト３号（特定検診未受診者の未確定レベルにより）
        wstr += ",tb2.G0B257 as tb2_G0B257"                              '人数 - 未受診レセプト３号（特定検診未受診者の腹囲・BMIからのレベルにより）
        wstr += ",tb2.G0B258 as tb2_G0B258"                              '人数 - 特定検診未受診者計（保健指導レベル毎にみた、リスク数。人数ではない）
        wstr += ",tb2.G0B259 as tb2_G0B259"                              '人数 - 未受診計特定検診未受診者計（保健指導レベル毎にみた、リスク数。人数ではない）

        wstr += ", hm1.TNM as hm1_TNM"                              '都道府県名称
        wstr += ", hm1.HNM as hm1_HNM"                              '保健者名称
        wstr += ", tm1.TNM as tm1_TNM"                              '都道府県名
        ' The code is padded to three digits by 'FM000', where FM drops to_char's leading space.
        ' oldhcd 12 gives "012", while oldhcd 0 with hcd 7 falls back to "007".
        wstr += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"                              ' 保険者コード
        wstr += ", jm1.印刷F as jm1_印刷F"                              '印刷日付
        wstr += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"                              'チェック日付
        ' The check time is returned as text in 24-hour HH:MI:SS form, such as "14:05:09".
        wstr += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"                              'チェック時間
        wstr += ", sm1.NAME as sm1_NAME"                              '作成者
        wstr += ", gm1.GENGO as gm1_GENGO"                              '対象年度元号
        wstr += ", gm1.SDATE as gm1_SDATE"                              '対象年度開始日付
        wstr += ", gm2.GENGO as gm2_GENGO"                              '対象月度元号
        wstr += ", gm2.SDATE as gm2_SDATE"                              '対象年度開始日付

        wstr += " from GETUB0 as tb1"
        wstr += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        ' The master tables are left-joined, so a missing master row leaves its columns null
        ' instead of removing the data row.
        wstr += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        wstr += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical 状況F rows into one. If a key has
        ' several distinct print or check values, the tb1 row is repeated once per distinct value.
        ' DIV='G' sits in the join condition, not in WHERE, so unmatched rows survive with nulls.
        wstr += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the author entry with SCD=1 and DIV='B' is joined.
        wstr += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        ' This picks the era whose SDATE to EDATE range contains the fiscal-year date. Comparing
        ' fixed-width yyyyMMdd strings orders them chronologically, so 20230401 falls inside
        ' 20190501 to 99991231. No match leaves gm1 null, and overlapping ranges would duplicate
        ' rows.
        wstr += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' The same era lookup is done for the target month's date.
        wstr += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' Concatenating a Date uses VB's default Date-to-String conversion for the current
        ' culture, not the explicit yyyyMMdd format used in the era joins above.
        wstr += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        wstr += " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        wstr += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' 001 and 887 are numeric literals, so this keeps insurer codes 1 through 887 inclusive.
        wstr += " and  tb1.HCD between 001 and 887 "
        ' gikbn1 = 0 keeps only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 = 1 keeps every insurer in the
        ' prefecture whose master SEL is 1. Any other value matches nothing. The scalar subquery
        ' must return at most one row per TCD and HCD.
        wstr += " and  (( " & gikbn1.ToString & " = 0  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")  or  ( " & gikbn1.ToString & "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"

        '都道府県コード、保険者コード順
        wstr += " order by tb1.tcd, tb1.hcd"
        wstr += ";"

        Return wstr

    End Function

    ''' <summary>
    ''' Writes a JavaScript alert with pMsg1 on the first line and pMsg2 on the second. The "\n" is
    ''' a literal backslash-n that JavaScript turns into a line break.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim sScript As String


        ' Removing CR, LF and both quote characters keeps pMsg2 from ending the single-quoted
        ' JavaScript string or splitting the statement across lines.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")    '制御文字を取り除く

        sScript = "<script language=javascript>"
        sScript &= "alert('" & pMsg1 & "\n" & pMsg2 & "');"
        sScript &= "<" & "/script>"

        ' The script is written into the response ahead of the page's own markup, so the alert
        ' appears as the page loads.
        Response.Write(sScript)

        Exit Sub

    End Sub

End Class
