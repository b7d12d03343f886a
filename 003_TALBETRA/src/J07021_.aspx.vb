' Serves a printable PDF report. On load it copies the caller's selections from the session into
' fields, builds one SELECT over JISY0812 with lookups from several master tables, runs it over
' ODBC, binds the first result table to a local RDLC report and writes the rendered PDF to the
' response. Sql_Select_Set reads the fields that Page_Load fills, so it must run after the session
' copy. Errors other than the thread abort raised by Response.End come back to the browser as a
' JavaScript alert through JMsgBox.
Imports System.Web
Public Class J07021印

    Inherits System.Web.UI.Page
#Region " グローバル定数/変数宣言 "

    Dim guserid As String                  ' ユーザーＩＤ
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
    Dim gupdchk(8) As String

#End Region

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced by the session copy in Page_Load; the fresh instance is never used as the parameter
    ''' source.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

#Region " WEBフォーム デザイナで生成されたコード "

#End Region

#Region " ページロード "

    ''' <summary>
    ''' Runs on every request, with no postback check, so each hit queries the database and streams
    ''' a new PDF.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim wSQL As String
        Dim objDB As OdbcDbIf
        Dim ds As DataSet
        Dim adapter As Microsoft.Reporting.WebForms.ReportDataSource

        ' セッション情報をパラメータ構造体へ代入
        If Session("Param") Is Nothing Then
            '処理は行わない
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The session value must be a ClsCommon.Param_Struct or CType throws here, outside the
            ' Try. Response.Redirect(url) ends the response, so this branch and the copies below
            ' run only when parameters exist.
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
        ' Concatenates fixed-width parts, e.g. gﾈﾝﾄﾞ in 2023, gﾈﾝｹﾞﾂ May 2023, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 13,
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 5 and gdiv 1 give "2023" & "202305" & "13" & "005" & "01" =
        ' "20232023051300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The physical application root; the RDLC file is loaded from this folder below.
        Dim folderPath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        objDB = New OdbcDbIf
        ds = New DataSet("DataSet1")
        adapter = New Microsoft.Reporting.WebForms.ReportDataSource

        ' Built before the Try, so a failure while composing the SQL is not reported through
        ' JMsgBox.
        wSQL = Sql_Select_Set()

        Try
            ' データベースのオーブン
            objDB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only Tables(0) of the returned DataSet is handed to the report.
            ds = objDB.ExecuteSql3(wSQL, -1)

            ' レポート情報の設定
            Me.ReportViewer1.Reset()
            Me.ReportViewer1.LocalReport.ReportPath = folderPath + "J07021印.rdlc"

            ' The data source name must equal the dataset name the RDLC expects, or rendering
            ' fails for lack of data.
            adapter.Name = "DataSet1"
            adapter.Value = ds.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(adapter)

            'PDF形式でレポートを書き出し 
            Dim ret As Byte() = Me.ReportViewer1.LocalReport.Render("PDF")
            'HTTP出力ストリームの設定 
            Response.ContentType = "Application/pdf"
            '書き込み・クライアントに送信         
            Response.BinaryWrite(ret)
            ' Response.End raises ThreadAbortException, which the first Catch absorbs silently;
            ' the Finally block still runs, so Disconnect is called on every path after Connect is
            ' attempted.
            Response.End()

            ' 後処理
            ds.Dispose()
            adapter = Nothing

        Catch ex As System.Threading.ThreadAbortException
            '    ' Do nothing.
        Catch ex As System.Exception
            ' Reports the failure as an alert, with "Page_Load" on the first line and the
            ' exception message on the second.
            JMsgBox("Page_Load", ex.Message)
        Finally
            'データベースのクローズ
            objDB.Disconnect()
        End Try


    End Sub

#End Region

#Region "SQL作成"
    ''' <summary>
    ''' Returns one complete statement ending in ";". Values come from the page fields and are
    ''' concatenated straight into the text, so field values decide the filters and date joins.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim wSQL As String = ""
        Dim sdate As Date

        ' Each column is aliased with its table alias as a prefix, so same-named columns from
        ' different joins stay distinct, e.g. hm1_TNM and tm1_TNM.
        wSQL = "select "
        wSQL = wSQL & " tb1.NENDO as tb1_NENDO"
        wSQL = wSQL & ",tb1.TCD as tb1_TCD"
        wSQL = wSQL & ",tb1.HCD as tb1_HCD"
        wSQL = wSQL & ",tb1.J0011 as tb1_J0011"
        wSQL = wSQL & ",tb1.J0012 as tb1_J0012"
        wSQL = wSQL & ",tb1.J0013 as tb1_J0013"
        wSQL = wSQL & ",tb1.J0015 as tb1_J0015"
        wSQL = wSQL & ",tb1.J0016 as tb1_J0016"
        wSQL = wSQL & ",tb1.J0017 as tb1_J0017"
        wSQL = wSQL & ",tb1.J0018 as tb1_J0018"
        wSQL = wSQL & ",tb1.J0019 as tb1_J0019"
        wSQL = wSQL & ",tb1.J0021 as tb1_J0021"
        wSQL = wSQL & ",tb1.J0022 as tb1_J0022"
        wSQL = wSQL & ",tb1.J0023 as tb1_J0023"
        wSQL = wSQL & ",tb1.J0029 as tb1_J0029"
        wSQL = wSQL & ",tb1.J0025 as tb1_J0025"
        wSQL = wSQL & ",tb1.J0026 as tb1_J0026"
        wSQL = wSQL & ",tb1.J0027 as tb1_J0027"
        wSQL = wSQL & ",tb1.J0028 as tb1_J0028"
        wSQL = wSQL & ",tb1.J0031 as tb1_J0031"
        wSQL = wSQL & ",tb1.J0032 as tb1_J0032"
        wSQL = wSQL & ",tb1.J0033 as tb1_J0033"
        wSQL = wSQL & ",tb1.J0039 as tb1_J0039"
        wSQL = wSQL & ",tb1.J0035 as tb1_J0035"
        wSQL = wSQL & ",tb1.J0036 as tb1_J0036"
        wSQL = wSQL & ",tb1.J0037 as tb1_J0037"
        wSQL = wSQL & ",tb1.J0038 as tb1_J0038"
        wSQL = wSQL & ",tb1.J0041 as tb1_J0041"
        wSQL = wSQL & ",tb1.J0042 as tb1_J0042"
        wSQL = wSQL & ",tb1.J0043 as tb1_J0043"
        wSQL = wSQL & ",tb1.J0049 as tb1_J0049"
        wSQL = wSQL & ",tb1.J0045 as tb1_J0045"
        wSQL = wSQL & ",tb1.J0046 as tb1_J0046"
        wSQL = wSQL & ",tb1.J0047 as tb1_J0047"
        wSQL = wSQL & ",tb1.J0048 as tb1_J0048"
        wSQL = wSQL & ",tb1.J0051 as tb1_J0051"
        wSQL = wSQL & ",tb1.J0052 as tb1_J0052"
        wSQL = wSQL & ",tb1.J0053 as tb1_J0053"
        wSQL = wSQL & ",tb1.J0059 as tb1_J0059"
        wSQL = wSQL & ",tb1.J0055 as tb1_J0055"
        wSQL = wSQL & ",tb1.J0056 as tb1_J0056"
        wSQL = wSQL & ",tb1.J0057 as tb1_J0057"
        wSQL = wSQL & ",tb1.J0058 as tb1_J0058"
        wSQL = wSQL & ",tb1.J0061 as tb1_J0061"
        wSQL = wSQL & ",tb1.J0062 as tb1_J0062"
        wSQL = wSQL & ",tb1.J0071 as tb1_J0071"
        wSQL = wSQL & ",tb1.J0072 as tb1_J0072"
        wSQL = wSQL & ",tb1.J0073 as tb1_J0073"
        wSQL = wSQL & ",tb1.J0075 as tb1_J0075"
        wSQL = wSQL & ",tb1.J0076 as tb1_J0076"
        wSQL = wSQL & ",tb1.J0078 as tb1_J0078"
        wSQL = wSQL & ",tb1.J0079 as tb1_J0079"
        wSQL = wSQL & ",tb1.J0081 as tb1_J0081"
        wSQL = wSQL & ",tb1.J0082 as tb1_J0082"
        wSQL = wSQL & ",tb1.J0083 as tb1_J0083"
        wSQL = wSQL & ",tb1.J0085 as tb1_J0085"
        wSQL = wSQL & ",tb1.J0086 as tb1_J0086"
        wSQL = wSQL & ",tb1.J0088 as tb1_J0088"
        wSQL = wSQL & ",tb1.J0089 as tb1_J0089"
        wSQL = wSQL & ",tb1.J0091 as tb1_J0091"
        wSQL = wSQL & ",tb1.J0092 as tb1_J0092"
        wSQL = wSQL & ",tb1.J0093 as tb1_J0093"
        wSQL = wSQL & ",tb1.J0095 as tb1_J0095"
        wSQL = wSQL & ",tb1.J0096 as tb1_J0096"
        wSQL = wSQL & ",tb1.J0098 as tb1_J0098"
        wSQL = wSQL & ",tb1.J0099 as tb1_J0099"
        wSQL = wSQL & ",tb1.J0101 as tb1_J0101"
        wSQL = wSQL & ",tb1.J0102 as tb1_J0102"
        wSQL = wSQL & ",tb1.J0103 as tb1_J0103"
        wSQL = wSQL & ",tb1.J0105 as tb1_J0105"
        wSQL = wSQL & ",tb1.J0106 as tb1_J0106"
        wSQL = wSQL & ",tb1.J0108 as tb1_J0108"
        wSQL = wSQL & ",tb1.J0109 as tb1_J0109"
        wSQL = wSQL & ",tb1.J0111 as tb1_J0111"
        wSQL = wSQL & ",tb1.J0112 as tb1_J0112"
        wSQL = wSQL & ",tb1.J0113 as tb1_J0113"
        wSQL = wSQL & ",tb1.J0115 as tb1_J0115"
        wSQL = wSQL & ",tb1.J0116 as tb1_J0116"
        wSQL = wSQL & ",tb1.J0118 as tb1_J0118"
        wSQL = wSQL & ",tb1.J0119 as tb1_J0119"
        wSQL = wSQL & ",tb1.J0121 as tb1_J0121"
        wSQL = wSQL & ",tb1.J0122 as tb1_J0122"
        wSQL = wSQL & ",tb1.J0131 as tb1_J0131"
        wSQL = wSQL & ",tb1.J0132 as tb1_J0132"
        wSQL = wSQL & ",tb1.J0133 as tb1_J0133"
        wSQL = wSQL & ",tb1.J0139 as tb1_J0139"
        wSQL = wSQL & ",tb1.J0135 as tb1_J0135"
        wSQL = wSQL & ",tb1.J0136 as tb1_J0136"
        wSQL = wSQL & ",tb1.J0137 as tb1_J0137"
        wSQL = wSQL & ",tb1.J0138 as tb1_J0138"
        wSQL = wSQL & ",tb1.J0141 as tb1_J0141"
        wSQL = wSQL & ",tb1.J0142 as tb1_J0142"
        wSQL = wSQL & ",tb1.J0143 as tb1_J0143"
        wSQL = wSQL & ",tb1.J0149 as tb1_J0149"
        wSQL = wSQL & ",tb1.J0145 as tb1_J0145"
        wSQL = wSQL & ",tb1.J0146 as tb1_J0146"
        wSQL = wSQL & ",tb1.J0147 as tb1_J0147"
        wSQL = wSQL & ",tb1.J0148 as tb1_J0148"
        wSQL = wSQL & ",tb1.J0151 as tb1_J0151"
        wSQL = wSQL & ",tb1.J0152 as tb1_J0152"
        wSQL = wSQL & ",tb1.J0161 as tb1_J0161"
        wSQL = wSQL & ",tb1.J0162 as tb1_J0162"
        wSQL = wSQL & ",tb1.J0163 as tb1_J0163"
        wSQL = wSQL & ",tb1.J0165 as tb1_J0165"
        wSQL = wSQL & ",tb1.J0166 as tb1_J0166"
        wSQL = wSQL & ",tb1.J0167 as tb1_J0167"
        wSQL = wSQL & ",tb1.J0168 as tb1_J0168"
        wSQL = wSQL & ",tb1.J0169 as tb1_J0169"
        wSQL = wSQL & ",tb1.J0171 as tb1_J0171"
        wSQL = wSQL & ",tb1.J0172 as tb1_J0172"
        wSQL = wSQL & ",tb1.J0173 as tb1_J0173"
        wSQL = wSQL & ",tb1.J0175 as tb1_J0175"
        wSQL = wSQL & ",tb1.J0176 as tb1_J0176"
        wSQL = wSQL & ",tb1.J0177 as tb1_J0177"
        wSQL = wSQL & ",tb1.J0178 as tb1_J0178"
        wSQL = wSQL & ",tb1.J0179 as tb1_J0179"
        wSQL = wSQL & ",tb1.J0181 as tb1_J0181"
        wSQL = wSQL & ",tb1.J0182 as tb1_J0182"
        wSQL = wSQL & ",tb1.J0191 as tb1_J0191"
        wSQL = wSQL & ",tb1.J0192 as tb1_J0192"
        wSQL = wSQL & ",tb1.J0193 as tb1_J0193"
        wSQL = wSQL & ",tb1.J0001 as tb1_J0001"
        wSQL = wSQL & ",tb1.J0063 as tb1_J0063"
        wSQL = wSQL & ",tb1.J0123 as tb1_J0123"

        wSQL = wSQL & ", hm1.TNM as hm1_TNM"
        wSQL = wSQL & ", hm1.HNM as hm1_HNM"
        wSQL = wSQL & ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is above zero, else hcd, zero-padded to three digits: oldhcd 0 and
        ' hcd 7 give "007". A null oldhcd fails the comparison and also falls to hcd.
        wSQL = wSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        wSQL = wSQL & ", jm1.印刷F as jm1_印刷F"
        wSQL = wSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is returned as text, so the report receives a string, not a time value.
        wSQL = wSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        wSQL = wSQL & ", gm1.GENGO as gm1_GENGO"
        wSQL = wSQL & ", gm1.SDATE as gm1_SDATE"
        wSQL = wSQL & ", gm2.GENGO as gm2_GENGO"
        wSQL = wSQL & ", gm2.SDATE as gm2_SDATE"
        wSQL = wSQL & ", gm3.GENGO as gm3_GENGO"
        wSQL = wSQL & ", gm3.SDATE as gm3_SDATE"

        ' Insurer numbers 1 to 299, 0 or 999 step back three months from gﾈﾝｹﾞﾂ, others two. With
        ' gﾈﾝｹﾞﾂ 2024-05-01, insurer 150 gives 2024-02-01 and insurer 300 gives 2024-03-01.
        ' DateAdd clamps month ends: 2024-05-31 minus three months is 2024-02-29.
        sdate = CDate(IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1) And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299)) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' CStr formats sdate with the current culture, and that text is emitted as the constant
        ' column stuki on every row.
        wSQL = wSQL & ",'" & CStr(sdate) & "' as stuki"

        wSQL = wSQL & " from JISY0812 as tb1"
        wSQL = wSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        wSQL = wSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column collapses identical status rows; only DIV 'J' rows
        ' join. If one NENDO/TCD/HCD has several distinct status combinations, its tb1 row appears
        ' once per combination.
        wSQL = wSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each GENGO join keeps the row whose SDATE..EDATE range covers its date as yyyyMMdd: gm1
        ' for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ, gm3 for sdate. With no covering row, those columns come back
        ' null.
        wSQL = wSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        wSQL = wSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        wSQL = wSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & sdate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sdate.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with CStr(gﾈﾝﾄﾞ), so the match depends on the culture's date format
        ' agreeing with the stored NENDO text.
        wSQL = wSQL & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' "
        wSQL = wSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' With gikbn1 = 0 only the selected insurer's row qualifies; with gikbn1 = 1 every row
        ' whose insurer master has SEL = 1 qualifies, whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is. Any other gikbn1
        ' value matches neither branch and yields no rows.
        wSQL = wSQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        wSQL = wSQL & " and   " & gikbn1.ToString & " = 0) or ( "
        wSQL = wSQL & "(select SEL from 保険者マスタ where "
        wSQL = wSQL & " TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  "
        ' Applies in both branches; 001 is the numeric literal 1, so HCD must lie in 1..887.
        wSQL = wSQL & " and  tb1.HCD between 001 and 887"

        ' Rows reach the report in ascending insurer code order.
        wSQL = wSQL & " order by tb1.hcd"
        wSQL = wSQL & ";"

        Return (wSQL)
    End Function
#End Region

    'Javascriptのアラートメッセージ表示関数
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' The script is written into the response at the current output position, so the alert
        ' appears only if the page output is still being sent.
        Dim strMsg As String

        'メッセージ作成
        strMsg = "<script language=javascript>"
        ' Both texts go JavaScript-encoded into a single-quoted JavaScript string, separated by an
        ' escaped newline.
        strMsg = strMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strMsg = strMsg & "</script>"

        'クライアントにスクリプト送信
        Response.Write(strMsg)

    End Sub

End Class
