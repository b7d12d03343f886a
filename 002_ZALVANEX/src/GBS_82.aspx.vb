' Renders GBS印82.rdlc as a PDF download from the values the session holds. Page_Load restores
' Session("Param") into page fields and Sql_Select_Set turns those fields into one SELECT that
' joins GETUB0 with GETUB02 and lookup tables. The first result table is bound to the report as
' DataSet1, and the rendered bytes are the entire response. Errors become a script alert written
' by JMsgBox. The Finally block always disconnects and disposes the result, whether rendering
' succeeds, aborts or fails.
Option Strict On
Option Explicit On
Imports System.Data
Imports System.Web.HttpContext
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

''' <summary>
''' Page whose successful response is a PDF rather than markup; Response.End stops it before any
''' page rendering.
''' </summary>
Public Class GBS印82
    Inherits System.Web.UI.Page

    '共通項目（全てのページにコピペ）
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
    ''' Inclusive upper bound: nine elements, 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    '共通クラス
    Dim cm As New ClsCommon
    'ページ作成着手時に追加(cmでは使用できないもの)
    Dim pm As New ClsCommon.Param_Struct

    '************************************************************************************************
    'ページロード
    '************************************************************************************************
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '共通処理（全ての使用するメニューページにコピペ）
        '********************************************************************************************
        'セッション情報の復元
        '********************************************************************************************
        If Session("Param") Is Nothing Then
            ' No parameter set is stored before leaving; Response.Redirect ends the request
            ' here, so nothing below runs without a session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' A session value of another type makes CType throw here, before the Try, so no alert
            ' is produced for it.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        '定数の復元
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

        ' Concatenates the year of gﾈﾝﾄﾞ, the yyyyMM of gﾈﾝｹﾞﾂ, and the two codes and gdiv padded
        ' to 2, 3 and 2 digits. For example, 13, 5 and 2 give "13", "005" and "02". Values wider
        ' than their pad are kept whole, lengthening the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        '********************************************************************************************
        '共通処理（これより上にコードを記述）

        Dim strTempPath As String
        ' Maps the application root to a disk folder; the report file name is appended to it
        ' below.
        strTempPath = Current.Server.MapPath(Request.ApplicationPath & "/")

        '初期処理
        Dim db_getdata As New OdbcDbIf
        ' Only a starting value that ExecuteSql3 overwrites; it also keeps Dispose in Finally from
        ' acting on Nothing when the query never ran.
        Dim ds_getdata As DataSet = New DataSet("DataSet1")
        Dim report_ds As New ReportDataSource()

        Dim strSql As String

        ' Reads only the restored fields, which is why the restore block must come first.
        strSql = Sql_Select_Set()

        Try
            db_getdata.Connect("kokuho", "kokuho", "kokuho")

            '印刷対象データ取得クエリ発行
            ds_getdata = db_getdata.ExecuteSql3(strSql)

            ' レポートビュアーにローカルレポートのパスを設定する ReportPath
            ReportViewer1.Reset()
            ' Resetting drops any earlier definition and data sources, leaving the one added below
            ' as the sole source.
            ReportViewer1.LocalReport.ReportPath = strTempPath & "GBS印82.rdlc"

            'データソースの対応付。DataSet名をreportのデータセット名に合わせます
            report_ds.Name = "DataSet1"

            '使用するデータテーブルをセットする(ds_getdataのテーブル１つのみ)
            report_ds.Value = ds_getdata.Tables(0)

            ' DataSet1 has to equal the data set name inside GBS印82.rdlc. Binding Tables(0) alone
            ' means later result tables, if any, are unused.
            ReportViewer1.LocalReport.DataSources.Add(report_ds)

            'PDF形式でレポート出力する
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Render fills mimeType, encoding, extension, streamids and warnings as outputs; the
            ' Nothing device info keeps the PDF defaults. No matching rows still yields a valid,
            ' empty PDF.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Ends the request by throwing ThreadAbortException. The empty Catch swallows it so
            ' that the finished download does not also trigger an alert, and Finally then runs.
            Response.End()

            '***************************************************************************************
            'End: 実装処理   <---- 実装処理をここに記述 ----> *
            '***************************************************************************************

        Catch ex As Threading.ThreadAbortException

        Catch ex As Exception
            ' Encodes the exception text for a JavaScript string literal, so apostrophes in
            ' database or report messages do not break the alert.
            JMsgBox("Page_Load", System.Web.HttpUtility.JavaScriptStringEncode(ex.Message))
            Exit Sub
        Finally
            'クローズ処理
            db_getdata.Disconnect()
            ' Reached on success, abort and error alike, so the connection and result set are
            ' released on every path.
            ds_getdata.Dispose()
            report_ds = Nothing
        End Try

    End Sub

    '************************************************************************************************
    '処理名：印刷対象データ取得クエリー																*
    '************************************************************************************************
    Private Function Sql_Select_Set() As String

        Dim strSql As String
        strSql = ""

        ' Every output column is renamed with its source alias as a prefix, keeping same-named
        ' columns of different tables apart in the result.
        strSql = "select "
        'GETUB0===========================================================================================
        strSql &= " tb1.TUKI as tb1_TUKI"
        strSql &= ",tb1.NENDO as tb1_NENDO"
        strSql &= ",tb1.HCD as tb1_HCD"
        strSql &= ",tb1.TCD as tb1_TCD"

        strSql &= ",tb1.G0B023 as tb1_G0B023"
        strSql &= ",tb1.G0B024 as tb1_G0B024"
        strSql &= ",tb1.G0B025 as tb1_G0B025"
        strSql &= ",tb1.G0B028 as tb1_G0B028"
        strSql &= ",tb1.G0B030 as tb1_G0B030"
        strSql &= ",tb1.G0B205 as tb1_G0B205"
        strSql &= ",tb1.G0B215 as tb1_G0B215"
        strSql &= ",tb1.G0B036 as tb1_G0B036"
        strSql &= ",tb1.G0B038 as tb1_G0B038"
        strSql &= ",tb1.G0B039 as tb1_G0B039"
        strSql &= ",tb1.G0B040 as tb1_G0B040"
        strSql &= ",tb1.G0B041 as tb1_G0B041"
        strSql &= ",tb1.G0B042 as tb1_G0B042"
        strSql &= ",tb1.G0B043 as tb1_G0B043"
        strSql &= ",tb1.G0B044 as tb1_G0B044"
        strSql &= ",tb1.G0B071 as tb1_G0B071"
        strSql &= ",tb1.G0B072 as tb1_G0B072"
        strSql &= ",tb1.G0B073 as tb1_G0B073"
        strSql &= ",tb1.G0B074 as tb1_G0B074"
        strSql &= ",tb1.G0B075 as tb1_G0B075"
        strSql &= ",tb1.G0B152 as tb1_G0B152"
        strSql &= ",tb1.G0B154 as tb1_G0B154"
        strSql &= ",tb1.G0B077 as tb1_G0B077"
        strSql &= ",tb1.G0B078 as tb1_G0B078"
        strSql &= ",tb1.G0B079 as tb1_G0B079"
        strSql &= ",tb1.G0B080 as tb1_G0B080"
        strSql &= ",tb1.G0B084 as tb1_G0B084"
        strSql &= ",tb1.G0B085 as tb1_G0B085"
        strSql &= ",tb1.G0B179 as tb1_G0B179"
        strSql &= ",tb1.G0B217 as tb1_G0B217"
        strSql &= ",tb1.G0B090 as tb1_G0B090"
        strSql &= ",tb1.G0B091 as tb1_G0B091"
        strSql &= ",tb1.G0B092 as tb1_G0B092"
        strSql &= ",tb1.G0B093 as tb1_G0B093"
        strSql &= ",tb1.G0B094 as tb1_G0B094"
        strSql &= ",tb1.G0B095 as tb1_G0B095"
        strSql &= ",tb1.G0B174 as tb1_G0B174"
        strSql &= ",tb1.G0B175 as tb1_G0B175"
        strSql &= ",tb1.G0B186 as tb1_G0B186"
        strSql &= ",tb1.G0B190 as tb1_G0B190"
        strSql &= ",tb1.G0B191 as tb1_G0B191"
        strSql &= ",tb1.G0B192 as tb1_G0B192"
        strSql &= ",tb1.G0B195 as tb1_G0B195"
        strSql &= ",tb1.G0B200 as tb1_G0B200"
        strSql &= ",tb1.G0B201 as tb1_G0B201"
        strSql &= ",tb1.G0B185 as tb1_G0B185"
        strSql &= ",tb1.G0B207 as tb1_G0B207"
        strSql &= ",tb1.G0B037 as tb1_G0B037"
        strSql &= ",tb1.MSG101 as tb1_MSG101"
        strSql &= ",tb1.MSG102 as tb1_MSG102"
        strSql &= ",tb1.MSG103 as tb1_MSG103"

        'GETUB02===========================================================================================
        strSql &= ",tb2.G0B328 as tb2_G0B328"
        strSql &= ",tb2.G0B331 as tb2_G0B331"
        strSql &= ",tb2.G0B231 as tb2_G0B231"
        strSql &= ",tb2.G0B260 as tb2_G0B260"
        strSql &= ",tb2.G0B220 as tb2_G0B220"
        strSql &= ",tb2.G0B222 as tb2_G0B222"
        strSql &= ",tb2.G0B223 as tb2_G0B223"
        strSql &= ",tb2.G0B224 as tb2_G0B224"
        strSql &= ",tb2.G0B226 as tb2_G0B226"
        strSql &= ",tb2.G0B228 as tb2_G0B228"
        strSql &= ",tb2.G0B229 as tb2_G0B229"
        strSql &= ",tb2.G0B235 as tb2_G0B235"
        strSql &= ",tb2.G0B236 as tb2_G0B236"
        strSql &= ",tb2.G0B237 as tb2_G0B237"
        strSql &= ",tb2.G0B329 as tb2_G0B329"
        strSql &= ",tb2.G0B241 as tb2_G0B241"
        strSql &= ",tb2.G0B243 as tb2_G0B243"
        strSql &= ",tb2.G0B244 as tb2_G0B244"
        strSql &= ",tb2.G0B246 as tb2_G0B246"
        strSql &= ",tb2.G0B248 as tb2_G0B248"
        strSql &= ",tb2.G0B249 as tb2_G0B249"
        strSql &= ",tb2.G0B250 as tb2_G0B250"
        strSql &= ",tb2.G0B251 as tb2_G0B251"
        strSql &= ",tb2.G0B252 as tb2_G0B252"
        strSql &= ",tb2.G0B253 as tb2_G0B253"
        strSql &= ",tb2.G0B254 as tb2_G0B254"
        strSql &= ",tb2.G0B255 as tb2_G0B255"
        strSql &= ",tb2.G0B256 as tb2_G0B256"
        strSql &= ",tb2.G0B257 as tb2_G0B257"
        strSql &= ",tb2.G0B258 as tb2_G0B258"
        strSql &= ",tb2.G0B259 as tb2_G0B259"
        strSql &= ",tb2.G0B299 as tb2_G0B299"
        strSql &= ",tb2.G0B332 as tb2_G0B332"
        strSql &= ",tb2.G0B330 as tb2_G0B330"
        strSql &= ",tb2.G0B334 as tb2_G0B334"
        strSql &= ",tb2.G0B333 as tb2_G0B333"
        strSql &= ",tb2.G0B316 as tb2_G0B316"

        strSql &= ", hm1.TNM as hm1_TNM"
        strSql &= ", hm1.HNM as hm1_HNM"
        strSql &= ", tm1.TNM as tm1_TNM"
        ' Picks the old code when it is greater than zero, otherwise hcd, formatted to three
        ' digits. For example, hcd 12 with oldhcd 0 gives "012". If no master row matches, the
        ' result is null.
        strSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSql &= ", jm1.印刷F as jm1_印刷F"
        strSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSql &= ", gm1.GENGO as gm1_GENGO"
        strSql &= ", gm1.SDATE as gm1_SDATE"
        strSql &= ", gm2.GENGO as gm2_GENGO"
        strSql &= ", gm2.SDATE as gm2_SDATE"

        strSql &= " from GETUB0 as tb1"
        strSql &= " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        strSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Duplicate status rows are merged by the GROUP BY, but the join ignores tb1's HCD and
        ' uses HCD 000 with DIV 'G'. More than one distinct match repeats each tb1 row.
        strSql &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' Era rows are chosen only by date span: gm1 must cover gﾈﾝﾄﾞ and gm2 must cover gﾈﾝｹﾞﾂ,
        ' each given as yyyyMMdd. Missing spans leave nulls, and overlapping spans duplicate rows.
        strSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Restricted to HCD 888. gikbn1 0 then also requires the session code to be 888, so any
        ' other code returns no rows. gikbn1 1 requires SEL = 1 in 保険者マスタ for that TCD and HCD.
        ' Any other gikbn1 value returns nothing. The SEL subquery must return at most one row.
        strSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  (tb1.HCD = 888) " _
            & " and " & " " & "(( " & gikbn1.ToString() & " = 0 " & " and " & " tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " & " or " & " ( " & gikbn1.ToString() & "= 1 " & " and " & "  " & "(select SEL from 保険者マスタ where" & " " & " TCD" & " = tb1.TCD " & "and" & " " & "HCD" & " = tb1.HCD) " & " = 1))"

        ' TCD and HCD are already fixed by the WHERE clause, so this sort leaves the order of
        ' repeated rows from the joins unspecified.
        strSql &= " order by tb1.tcd, tb1.hcd"
        strSql &= ";"

        Return strSql

    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strMsg As String

        strMsg = "<script language=javascript>"
        ' The backslash-n stays two characters in VB and becomes a newline only when the browser
        ' parses the JavaScript string, splitting the alert into title and message.
        strMsg &= "alert('" & pMsg1 & "\n" & pMsg2 & "');"
        strMsg &= "<" & "/script>"
        Response.Write(strMsg)

    End Sub

End Class
