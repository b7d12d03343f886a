' Turns one request into a PDF report. Page_Load reads the parameter structure from the session,
' copies its values into page fields, and builds a SELECT with Sql_Select_Set from those fields,
' so the parameter split has to come before that call. It runs the query over ODBC and binds the
' first result table to the local RDLC report. It then renders the report to PDF bytes and writes
' them straight to the response. Exceptions other than the thread abort raised by Response.End are
' shown to the browser through JMsgBox as an alert.
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports System.Data.Odbc

Public Class GB0印912
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Only ReportViewer1 is used by the code here, and only for local rendering; the report is
    ''' never shown in the page.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

    ''' <summary>
    ''' Page_Load fills these fields from the session structure, and Sql_Select_Set reads the date,
    ''' number and gikbn1 fields, so Page_Load must assign them before it calls Sql_Select_Set.
    ''' </summary>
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
    ''' Declares nine elements, indices 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so none of the code below
            ' runs when the session entry is gone.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '-----パラメータ項目分け-----
        guserid = pm.guserid                         'ログインユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ         'ログイン時入力都道府県番号     
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ             'ログイン時入力保険者番号    
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                           'ログイン時入力年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                             'ログイン時入力年度
        gdiv = pm.gdiv                               'データ種別
        gmenu = pm.gmenu                             '親メニュー識別
        gikbn1 = pm.gikbn1                           '医療保険種別
        gikbn2 = pm.gikbn2                           '後期高齢者等種別
        gikbn3 = pm.gikbn3                           '介護保険種別
        gskbn1 = pm.gskbn1                           '医療保険種別識別名称
        gskbn2 = pm.gskbn2                           '後期高齢者等種別識別名称
        gskbn3 = pm.gskbn3                           '介護保険種別識別名称

        ' Builds a fixed-width key from zero-padded parts; for example, year 2014, month 2014-03,
        ' prefecture 5, insurer 12 and gdiv 1 give "2014" & "201403" & "05" & "012" & "01" =
        ' "20142014030501201".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical path of the application root with a trailing separator; the .rdlc file is
        ' looked up directly under it.
        Dim PATH As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        'データベースアクセスクラスのインスタンス生成
        Dim db_appl As New OdbcDbIf              '一発コマンド実行

        '項目#5561(５)　20140311
        Dim ds2 As New DataSet("DataSet1")   'データソース

        'データセットの設定
        Dim RptDataSource As ReportDataSource = New ReportDataSource

        ' The SQL text is built before the connection opens and uses the fields assigned above.
        Dim sqlstr As String = Sql_Select_Set()        '一発コマンド用


        ' Response.End inside this block raises ThreadAbortException, so the first Catch swallows
        ' it and Finally still disconnects and disposes.
        Try
            '接続処理
            db_appl.Connect("kokuho", "kokuho", "kokuho", -1)

            'SQL文の実行
            ds2 = db_appl.ExecuteSql3(sqlstr, -1)

            'ローカルレポートのリセット
            ReportViewer1.Reset()

            'RDLCファイルのパスを設定
            ReportViewer1.LocalReport.ReportPath = PATH & "GB0印912.rdlc"

            ' The name must match the dataset name defined in the RDLC file, otherwise rendering
            ' fails and the error ends up in JMsgBox.
            With RptDataSource
                .Name = "DataSet1"                  'データセット名を設定
                ' Only the first result table is bound; if the query returns no table, the
                ' exception is reported through the alert.
                .Value = ds2.Tables(0)           'データソースを設定
            End With

            'ReportViewer コントロールにデータソースを追加
            ReportViewer1.LocalReport.DataSources.Add(RptDataSource)


            '項目#5561(５)　20140311
            '帳票バイトデータの作成
            Dim report As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            'フォーム出力(例：PDFの場合"Application/pdf") ※avi,slk,azv、など
            Response.ContentType = "Application/pdf"

            '表示
            Response.BinaryWrite(report)
            ' After this call no later output is sent, so a JMsgBox alert can only appear when an
            ' error occurs before it.
            Response.End()       '不要？

        Catch ex As System.Threading.ThreadAbortException
            ' 何もしない(response.endに対する正常動作の為)
        Catch ex As Exception
            ' The method name and the exception text become the two lines of the alert.
            JMsgBox("Page_Load", ex.Message)
        Finally
            '抹消(あれば)
            db_appl.Disconnect()
            ' Disposes whatever DataSet ExecuteSql3 returned, or the empty one created above if
            ' the query never ran.
            ds2.Dispose()
            RptDataSource = Nothing
        End Try
        '*** 20131217 一発印刷対応 mod end ***

    End Sub
    ''' <summary>
    ''' The WHERE clause keeps rows for the given year, month and prefecture with HCD from 1 to 299.
    ''' When gikbn1 is 0, only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. When it is 1, every insurer
    ''' whose 保険者マスタ SEL is 1 is kept, and any other value yields no rows. Each column is aliased
    ''' with its table prefix so names stay distinct in the result table.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim sql As String = ""

        sql = "select "
        sql = sql & " tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.G0B096 as tb1_G0B096"
        sql = sql & ",tb1.G0B097 as tb1_G0B097"
        sql = sql & ",tb1.G0B098 as tb1_G0B098"
        sql = sql & ",tb1.G0B099 as tb1_G0B099"
        sql = sql & ",tb1.G0B100 as tb1_G0B100"
        sql = sql & ",tb1.G0B101 as tb1_G0B101"
        sql = sql & ",tb1.G0B102 as tb1_G0B102"
        sql = sql & ",tb1.G0B103 as tb1_G0B103"
        sql = sql & ",tb1.G0B104 as tb1_G0B104"
        sql = sql & ",tb1.G0B105 as tb1_G0B105"
        sql = sql & ",tb1.G0B106 as tb1_G0B106"
        sql = sql & ",tb1.G0B107 as tb1_G0B107"
        sql = sql & ",tb1.G0B108 as tb1_G0B108"
        sql = sql & ",tb1.G0B109 as tb1_G0B109"
        sql = sql & ",tb1.G0B110 as tb1_G0B110"
        sql = sql & ",tb1.G0B111 as tb1_G0B111"
        sql = sql & ",tb1.G0B112 as tb1_G0B112"
        sql = sql & ",tb1.G0B113 as tb1_G0B113"
        sql = sql & ",tb1.G0B114 as tb1_G0B114"
        sql = sql & ",tb1.G0B115 as tb1_G0B115"
        sql = sql & ",tb1.G0B116 as tb1_G0B116"
        sql = sql & ",tb1.G0B117 as tb1_G0B117"
        sql = sql & ",tb1.G0B118 as tb1_G0B118"
        sql = sql & ",tb1.G0B119 as tb1_G0B119"
        sql = sql & ",tb1.G0B120 as tb1_G0B120"
        sql = sql & ",tb1.G0B121 as tb1_G0B121"
        sql = sql & ",tb1.G0B122 as tb1_G0B122"
        sql = sql & ",tb1.G0B123 as tb1_G0B123"
        sql = sql & ",tb1.G0B124 as tb1_G0B124"
        sql = sql & ",tb1.G0B125 as tb1_G0B125"
        sql = sql & ",tb1.G0B126 as tb1_G0B126"
        sql = sql & ",tb1.G0B127 as tb1_G0B127"
        sql = sql & ",tb1.G0B128 as tb1_G0B128"
        sql = sql & ",tb1.G0B129 as tb1_G0B129"
        sql = sql & ",tb1.G0B130 as tb1_G0B130"
        sql = sql & ",tb1.G0B131 as tb1_G0B131"
        sql = sql & ",tb1.G0B132 as tb1_G0B132"
        sql = sql & ",tb1.G0B133 as tb1_G0B133"
        sql = sql & ",tb1.G0B134 as tb1_G0B134"
        sql = sql & ",tb1.G0B135 as tb1_G0B135"
        sql = sql & ",tb1.G0B136 as tb1_G0B136"
        sql = sql & ",tb1.G0B137 as tb1_G0B137"
        sql = sql & ",tb1.G0B138 as tb1_G0B138"
        sql = sql & ",tb1.G0B159 as tb1_G0B159"
        sql = sql & ",tb1.G0B160 as tb1_G0B160"
        sql = sql & ",tb1.G0B161 as tb1_G0B161"
        sql = sql & ",tb1.G0B162 as tb1_G0B162"
        sql = sql & ",tb1.G0B163 as tb1_G0B163"
        sql = sql & ",tb1.G0B139 as tb1_G0B139"
        sql = sql & ",tb1.G0B140 as tb1_G0B140"
        sql = sql & ",tb1.G0B141 as tb1_G0B141"
        sql = sql & ",tb1.G0B142 as tb1_G0B142"
        sql = sql & ",tb1.G0B143 as tb1_G0B143"
        sql = sql & ",tb1.GYB7_1 as tb1_GYB7_1"
        sql = sql & ",tb1.GYB7_2 as tb1_GYB7_2"
        sql = sql & ",tb1.GYB8_1 as tb1_GYB8_1"
        sql = sql & ",tb1.GYB8_2 as tb1_GYB8_2"
        sql = sql & ",tb1.GYB9_1 as tb1_GYB9_1"
        sql = sql & ",tb1.RITU01 as tb1_RITU01"
        sql = sql & ",tb1.RITU02 as tb1_RITU02"
        sql = sql & ",tb1.RITU03 as tb1_RITU03"
        sql = sql & ",tb1.MSG101 as tb1_MSG101"
        sql = sql & ",tb1.MSG102 as tb1_MSG102"
        sql = sql & ",tb1.MSG103 as tb1_MSG103"

        sql = sql & ",tb2.G0B278 as tb2_G0B278"
        sql = sql & ",tb2.G0B279 as tb2_G0B279"
        sql = sql & ",tb2.G0B280 as tb2_G0B280"
        sql = sql & ",tb2.G0B281 as tb2_G0B281"
        sql = sql & ",tb2.G0B282 as tb2_G0B282"

        sql = sql & ", hm1.TNM as hm1_TNM"
        sql = sql & ", hm1.HNM as hm1_HNM"
        sql = sql & ", tm1.TNM as tm1_TNM"
        ' Uses the old insurer code when it is positive, else the current one, padded to three
        ' digits with FM000; for example, 7 becomes "007".
        sql = sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql = sql & ", jm1.印刷F as jm1_印刷F"
        sql = sql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as text in 24-hour HH:MI:SS form.
        sql = sql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sql = sql & ", sm1.NAME as sm1_NAME"

        sql = sql & ", gm1.GENGO as gm1_GENGO"
        sql = sql & ", gm1.SDATE as gm1_SDATE"
        sql = sql & ", gm2.GENGO as gm2_GENGO"
        sql = sql & ", gm2.SDATE as gm2_SDATE"


        sql = sql & " from GETUB0 as tb1"

        ' The inner join drops GETUB0 rows with no GETUB02 row for the same TCD, HCD, NENDO and
        ' TUKI, while the left joins below keep tb1 rows and leave missing columns null.
        sql = sql & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        sql = sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql = sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        '20150601状況Fをグループ化し複数レコード対策
        sql = sql & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the creator row with SCD 1 and DIV 'B' is joined for each prefecture and insurer.
        sql = sql & " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"

        ' Picks the GENGO row whose SDATE to EDATE range contains gﾈﾝﾄﾞ; both sides are yyyyMMdd
        ' text, so the string comparison follows date order, for example '20190501' falls between
        ' '20190501' and '99991231'.
        sql = sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same era lookup for gﾈﾝｹﾞﾂ, so the report can show each date in its own era.
        sql = sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        'tb1.HCDの範囲は該当のテーブルの保険者の桁数に合わせる
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  & "  and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'" _
                  & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                  & "  and  tb1.HCD between 001 and 299" _
                  & "  and  (( " & gikbn1.ToString & " = 0  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" _
                  & "  or  ( " & gikbn1.ToString & "= 1  and " _
                  & "  (select SEL from 保険者マスタ where " _
                  & " TCD = tb1.TCD" _
                  & " and HCD = tb1.HCD) " _
                  & " = 1))"

        ' Rows reach the report sorted by prefecture code and then insurer code.
        sql = sql & " order by tb1.tcd, tb1.hcd"

        sql = sql & ";"

        Return sql

    End Function

    ''' <summary>
    ''' Writes an inline script block that pops up an alert. Both texts are JavaScript-encoded so
    ''' quotes or line breaks in an exception message cannot end the string literal, and "\n" places
    ''' them on separate lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim wMsg As String = "<script language=javascript>"

        wMsg = wMsg & "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"

        wMsg = wMsg & "</script>"

        Response.Write(wMsg)

    End Sub

End Class
