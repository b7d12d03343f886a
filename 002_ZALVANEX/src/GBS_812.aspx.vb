' Turns the parameter set saved in the session into a PDF report and sends it as the whole HTTP
' response. Page_Load first copies Session("Param") into the page fields, then Sql_Select_Set
' reads those fields to build one SELECT over GETUB0, GETUB02 and lookup tables. The first result
' table is bound to GBS印812.rdlc under the data set name DataSet1, and the rendered bytes replace
' any page markup. On failure JMsgBox writes a script alert instead. Sql_Select_Set takes no
' arguments, so the fields must be restored before it runs.
Option Strict On
Option Explicit On
Imports System.Data
Imports System.Web.HttpContext
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

''' <summary>
''' Code-behind page that emits no HTML on success: Page_Load ends the response right after writing
''' the PDF bytes.
''' </summary>
Public Class GBS印812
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
    ''' VB array bounds are inclusive, so this declares nine slots, indexes 0 to 8.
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
            ' CType throws InvalidCastException if the session holds another type; this runs
            ' outside the Try below, so such a failure is not turned into an alert.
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

        ' Fixed-width key: the four-digit year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, then the
        ' two codes and gdiv zero-padded, 17 characters in all. For example, codes 7 and 45 with
        ' gdiv 1 add "07", "045" and "01". The "d" formats pad but never truncate, so 1234 in the
        ' d3 slot widens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        '********************************************************************************************
        '共通処理（これより上にコードを記述）

        Dim strTempPath As String
        ' Physical folder of the application root with a trailing separator, so the .rdlc file
        ' name can be appended directly.
        strTempPath = Current.Server.MapPath(Request.ApplicationPath & "/")

        '初期処理
        Dim db_getdata As New OdbcDbIf
        ' Empty placeholder; ExecuteSql3 replaces it with the query result.
        Dim ds_getdata As DataSet = New DataSet("DataSet1")
        Dim report_ds As New ReportDataSource()

        Dim strSql As String

        ' Built before the Try, so this step only formats fields that are already restored.
        strSql = Sql_Select_Set()

        Try
            db_getdata.Connect("kokuho", "kokuho", "kokuho")

            '印刷対象データ取得クエリ発行
            ds_getdata = db_getdata.ExecuteSql3(strSql)

            ' レポートビュアーにローカルレポートのパスを設定する ReportPath
            ReportViewer1.Reset()
            ' Reset clears any report definition and data sources left on the control, so the data
            ' source added below is the only one bound.
            ReportViewer1.LocalReport.ReportPath = strTempPath & "GBS印812.rdlc"

            'データソースの対応付。DataSet名をreportのデータセット名に合わせます
            report_ds.Name = "DataSet1"

            '使用するデータテーブルをセットする(ds_getdataのテーブル１つのみ)
            report_ds.Value = ds_getdata.Tables(0)

            ' The name DataSet1 must match the data set declared in GBS印812.rdlc, or rendering
            ' fails. Only Tables(0) is bound, so any further result tables are ignored.
            ReportViewer1.LocalReport.DataSources.Add(report_ds)

            'PDF形式でレポート出力する
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' "PDF" selects the renderer and Nothing keeps the default device settings. The
            ' remaining arguments are ByRef outputs filled by Render. An empty result still
            ' renders, giving a report with no detail rows.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException. That exception lands
            ' in the empty Catch below, so a successful download is not reported as an error.
            Response.End()

            'クローズ処理
            db_getdata.Disconnect()
            ds_getdata.Dispose()
            report_ds = Nothing
            '***************************************************************************************
            'End: 実装処理   <---- 実装処理をここに記述 ----> *
            '***************************************************************************************

        Catch ex As Threading.ThreadAbortException

        Catch ex As Exception
            ' Connection, SQL and report failures become a browser alert. The message is
            ' JavaScript-encoded so that quotes or line breaks in it cannot end the alert string
            ' early.
            JMsgBox("Page_Load", System.Web.HttpUtility.JavaScriptStringEncode(ex.Message))
            Exit Sub
        Finally
            ' Runs on every path, including the abort raised by Response.End.
            db_getdata.Disconnect()
        End Try

    End Sub

    '************************************************************************************************
    '処理名：印刷対象データ取得クエリー																*
    '************************************************************************************************
    Private Function Sql_Select_Set() As String

        Dim strSql As String
        strSql = ""

        ' Each column carries its table alias as a prefix (tb1_, tb2_, hm1_ and so on), so names
        ' from different tables stay distinct in the DataTable the report reads.
        strSql = "select "
        'GETUB0===========================================================================================
        strSql &= " tb1.TUKI as tb1_TUKI"
        strSql &= ",tb1.NENDO as tb1_NENDO"
        strSql &= ",tb1.HCD as tb1_HCD"
        strSql &= ",tb1.TCD as tb1_TCD"

        strSql &= ",tb1.G0B096 as tb1_G0B096"
        strSql &= ",tb1.G0B097 as tb1_G0B097"
        strSql &= ",tb1.G0B098 as tb1_G0B098"
        strSql &= ",tb1.G0B099 as tb1_G0B099"
        strSql &= ",tb1.G0B100 as tb1_G0B100"
        strSql &= ",tb1.G0B101 as tb1_G0B101"
        strSql &= ",tb1.G0B102 as tb1_G0B102"
        strSql &= ",tb1.G0B103 as tb1_G0B103"
        strSql &= ",tb1.G0B104 as tb1_G0B104"
        strSql &= ",tb1.G0B105 as tb1_G0B105"
        strSql &= ",tb1.G0B106 as tb1_G0B106"
        strSql &= ",tb1.G0B107 as tb1_G0B107"
        strSql &= ",tb1.G0B108 as tb1_G0B108"
        strSql &= ",tb1.G0B109 as tb1_G0B109"
        strSql &= ",tb1.G0B110 as tb1_G0B110"
        strSql &= ",tb1.G0B111 as tb1_G0B111"
        strSql &= ",tb1.G0B112 as tb1_G0B112"
        strSql &= ",tb1.G0B113 as tb1_G0B113"
        strSql &= ",tb1.G0B114 as tb1_G0B114"
        strSql &= ",tb1.G0B115 as tb1_G0B115"
        strSql &= ",tb1.G0B116 as tb1_G0B116"
        strSql &= ",tb1.G0B117 as tb1_G0B117"
        strSql &= ",tb1.G0B118 as tb1_G0B118"
        strSql &= ",tb1.G0B119 as tb1_G0B119"
        strSql &= ",tb1.G0B120 as tb1_G0B120"
        strSql &= ",tb1.G0B121 as tb1_G0B121"
        strSql &= ",tb1.G0B122 as tb1_G0B122"
        strSql &= ",tb1.G0B123 as tb1_G0B123"
        strSql &= ",tb1.G0B124 as tb1_G0B124"
        strSql &= ",tb1.G0B125 as tb1_G0B125"
        strSql &= ",tb1.G0B126 as tb1_G0B126"
        strSql &= ",tb1.G0B127 as tb1_G0B127"
        strSql &= ",tb1.G0B128 as tb1_G0B128"
        strSql &= ",tb1.G0B129 as tb1_G0B129"
        strSql &= ",tb1.G0B130 as tb1_G0B130"
        strSql &= ",tb1.G0B131 as tb1_G0B131"
        strSql &= ",tb1.G0B132 as tb1_G0B132"
        strSql &= ",tb1.G0B133 as tb1_G0B133"
        strSql &= ",tb1.G0B134 as tb1_G0B134"
        strSql &= ",tb1.G0B135 as tb1_G0B135"
        strSql &= ",tb1.G0B136 as tb1_G0B136"
        strSql &= ",tb1.G0B137 as tb1_G0B137"
        strSql &= ",tb1.G0B138 as tb1_G0B138"

        strSql &= ",tb1.G0B159 as tb1_G0B159"
        strSql &= ",tb1.G0B160 as tb1_G0B160"
        strSql &= ",tb1.G0B161 as tb1_G0B161"
        strSql &= ",tb1.G0B162 as tb1_G0B162"
        strSql &= ",tb1.G0B163 as tb1_G0B163"

        strSql &= ",tb1.G0B139 as tb1_G0B139"
        strSql &= ",tb1.G0B140 as tb1_G0B140"
        strSql &= ",tb1.G0B141 as tb1_G0B141"
        strSql &= ",tb1.G0B142 as tb1_G0B142"
        strSql &= ",tb1.G0B143 as tb1_G0B143"

        strSql &= ",tb1.MSG101 as tb1_MSG101"
        strSql &= ",tb1.MSG102 as tb1_MSG102"
        strSql &= ",tb1.MSG103 as tb1_MSG103"

        'GETUB02===========================================================================================
        strSql &= ",tb2.G0B278 as tb2_G0B278"
        strSql &= ",tb2.G0B279 as tb2_G0B279"
        strSql &= ",tb2.G0B280 as tb2_G0B280"
        strSql &= ",tb2.G0B281 as tb2_G0B281"
        strSql &= ",tb2.G0B282 as tb2_G0B282"

        strSql &= ", hm1.TNM as hm1_TNM"
        strSql &= ", hm1.HNM as hm1_HNM"
        strSql &= ", tm1.TNM as tm1_TNM"
        ' Shows the old code as three digits when it is above zero, otherwise the current hcd. For
        ' example, oldhcd 7 gives "007". A null oldhcd fails the test and falls to hcd.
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
        ' The grouped subquery collapses identical status rows. It is joined on HCD 000 and DIV
        ' 'G' only, not on tb1's HCD. If several distinct rows exist for the month and TCD, each
        ' tb1 row is repeated once per row.
        strSql &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' The GENGO joins have no link to tb1. gm1 takes the row whose SDATE–EDATE span covers
        ' gﾈﾝﾄﾞ and gm2 the one covering gﾈﾝｹﾞﾂ, both as yyyyMMdd literals. No covering row yields
        ' nulls; overlapping spans multiply the output rows.
        strSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Only HCD 999 rows qualify. With gikbn1 0, the session code must also be 999, and any
        ' other code returns nothing. With 1, the 保険者マスタ row must have SEL = 1. Any other gikbn1
        ' gives an empty report. NENDO and TUKI are compared with the dates' default string form,
        ' not yyyyMMdd.
        strSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  (tb1.HCD = 999) " _
            & " and " & " " & "(( " & gikbn1.ToString() & " = 0 " & " and " & " tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " & " or " & " ( " & gikbn1.ToString() & "= 1 " & " and " & "  " & "(select SEL from 保険者マスタ where" & " " & " TCD" & " = tb1.TCD " & "and" & " " & "HCD" & " = tb1.HCD) " & " = 1))"

        strSql &= " order by tb1.tcd, tb1.hcd"
        strSql &= ";"

        Return strSql

    End Function

    ''' <summary>
    ''' Writes an inline script showing both texts in one alert on two lines. The "\n" is a literal
    ''' backslash-n in VB that becomes a line break inside the JavaScript string. pMsg2 is expected
    ''' to be encoded already, as Page_Load does.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strMsg As String

        strMsg = "<script language=javascript>"
        strMsg &= "alert('" & pMsg1 & "\n" & pMsg2 & "');"
        strMsg &= "<" & "/script>"
        Response.Write(strMsg)

    End Sub

End Class
