' Builds a PDF report for the session's prefecture, insurer, year and month, and writes it
' straight to the browser. Page_Load copies the session parameters into page fields, and
' Sql_Select_Set then reads those fields to build a single query. The query's result table feeds
' the local report definition, which ReportViewer1 renders to PDF bytes before the response ends.
' Errors are shown to the user through JMsgBox as a script alert. The database connection is
' opened and closed within the one request.
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc

Public Class GBS印922
    Inherits System.Web.UI.Page
    Dim guserid As String                   'userid
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer             '都道府県コード
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer               '保険者コード
    Dim gﾈﾝｹﾞﾂ As Date                      '対象年月
    Dim gﾈﾝﾄﾞ As Date                       '対象年度
    Dim gdiv As Integer                      '処理区分
    Dim gmenu As String                      'メニュー
    ''' <summary>
    ''' Sql_Select_Set reads gikbn1 to choose between matching one insurer code and selecting
    ''' through the SEL column of the insurer master.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer

    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String
    Dim gupdchk(8) As String                '更新済チェック

    ''' <summary>
    ''' pm starts as an empty structure and is replaced by the session copy in Page_Load before any
    ''' field is read from it.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        'セッション情報なしの場合、ログインにとばす
        If (Session("Param")) Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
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

        'チェックキー
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & _
            gdiv.ToString("d2")

        ' The physical application root is used to locate the rdlc file that sits beside the page.
        Dim path As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        'DBの接続 
        Dim db As New OdbcDbIf
        Dim ds As DataSet = New DataSet("DataSet1")
        Dim dataSource As ReportDataSource = New ReportDataSource()
        Dim sql As String

        sql = Sql_Select_Set()
        ' Finally reads this flag, so Disconnect is called only if Connect returned without
        ' throwing.
        Dim connected As Boolean = False
        Try
            '接続
            db.Connect("kokuho", "kokuho", "your-db-password", -1)
            connected = True
            'クエリ実行、現在のテーブルに反映
            ds = db.ExecuteSql3(sql, -1)

            'レポート定義（rdlc)のセット
            ReportViewer1.Reset()
            ' ReportViewer1 is reset first so that an earlier definition or data source does not
            ' carry over into this render.
            ReportViewer1.LocalReport.ReportPath = path & "GBS印922.rdlc"

            'データソース設定
            dataSource.Name = "DataSet1"
            ' Only the first table of the result is bound, and the name must match the dataset
            ' name expected inside the rdlc.
            dataSource.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(dataSource)
            'レポート作成
            Dim bytes() As Byte
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids() As String = Nothing
            Dim warnings() As Warning = Nothing
            ' Rendering happens on the server, and the viewer control itself is never shown; the
            ' out parameters are filled but not used afterwards.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)
            'ブラウザー出力
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException, which the empty catch below absorbs so
            ' that it is not reported through JMsgBox, while Finally still disconnects.
            Response.End()
            'CLOSE&DISPOSE
            ds.Dispose()
            dataSource = Nothing
        Catch tae As Threading.ThreadAbortException
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            If connected Then
                db.Disconnect()
            End If
        End Try
    End Sub

    '*********************************************************************************
    '関数名 : Sql_Select_Set
    '機能　 : 帳票データを取得するためのSQL文の設定
    '戻り値 : SQL文
    '*********************************************************************************
    Private Function Sql_Select_Set() As String

        ' The statement is built by plain string concatenation, and the session values are
        ' embedded directly in it. The order of these aliases sets the column names that the
        ' report definition binds to.
        Dim sql As String = ""
        sql = "select "
        sql = sql & " tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.TCD as tb1_TCD"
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
        sql = sql & ",tb1.G0B180 as tb1_G0B180"
        sql = sql & ",tb1.G0B181 as tb1_G0B181"
        sql = sql & ",tb1.G0B182 as tb1_G0B182"

        sql = sql & ",tb1.MSG101 as tb1_MSG101"
        sql = sql & ",tb1.MSG102 as tb1_MSG102"
        sql = sql & ",tb1.MSG103 as tb1_MSG103"

        sql = sql & ",tb2.G0B278 as tb2_G0B278"
        sql = sql & ",tb2.G0B279 as tb2_G0B279"
        sql = sql & ",tb2.G0B280 as tb2_G0B280"
        sql = sql & ",tb2.G0B281 as tb2_G0B281"
        sql = sql & ",tb2.G0B282 as tb2_G0B282"
        sql = sql & ",tb2.G0B283 as tb2_G0B283"
        sql = sql & ",tb2.G0B284 as tb2_G0B284"
        sql = sql & ",tb2.G0B285 as tb2_G0B285"
        sql = sql & ",tb2.G0B286 as tb2_G0B286"
        sql = sql & ",tb2.G0B287 as tb2_G0B287"
        sql = sql & ",tb2.G0B288 as tb2_G0B288"

        sql = sql & ",tb2.G0B534 as tb2_G0B534"
        sql = sql & ",tb2.G0B535 as tb2_G0B535"
        sql = sql & ",tb2.G0B536 as tb2_G0B536"
        sql = sql & ",tb2.G0B537 as tb2_G0B537"
        sql = sql & ",tb2.G0B538 as tb2_G0B538"
        sql = sql & ",tb2.G0B539 as tb2_G0B539"

        sql = sql & ", hm1.TNM as hm1_TNM"
        sql = sql & ", hm1.HNM as hm1_HNM"
        sql = sql & ", tm1.TNM as tm1_TNM"
        ' The insurer code shown is the old code when one is set and otherwise the current one,
        ' padded to three digits, so an oldhcd of 7 gives '007'.
        sql = sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        sql = sql & ", jm1.印刷F as jm1_印刷F"
        sql = sql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql = sql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        sql = sql & ", gm1.GENGO as gm1_GENGO"
        sql = sql & ", gm1.SDATE as gm1_SDATE"
        sql = sql & ", gm2.GENGO as gm2_GENGO"
        sql = sql & ", gm2.SDATE as gm2_SDATE"

        sql = sql & " from GETUB0 as tb1"
        sql = sql & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"

        sql = sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql = sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column collapses duplicate status rows. The status row is
        ' matched on the month and prefecture with HCD 000 and DIV 'G', not on the report row's
        ' own insurer.
        sql = sql & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"

        ' Each GENGO join picks the row whose SDATE..EDATE range contains the given date in
        ' yyyyMMdd text, using gﾈﾝﾄﾞ for gm1 and gﾈﾝｹﾞﾂ for gm2.
        sql = sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql = sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        'データ合計(888)をセットする
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & _
            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
            " and  (tb1.HCD = 888) " & _
            " and  (( " & gikbn1.ToString() & " = 0 " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")  or  ( " & _
            gikbn1.ToString() & "= 1 " & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"
        ' The filter above requires HCD 888 in every case. With gikbn1 = 0, a row returns only
        ' when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ also equals 888. With gikbn1 = 1, the 888 row returns only if its
        ' master SEL is 1. With any other gikbn1 value, no rows match.
        sql = sql & " order by tb1.tcd, tb1.hcd"

        sql = sql & ";"

        Return sql

    End Function
    ''' <summary>
    ''' The message is written as an inline script into the response, so it appears as an alert when
    ''' the page loads in the browser.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String

        msg = "<script language=javascript>"
        ' Both parts are escaped for a JavaScript string literal so that quotes in an exception
        ' message cannot end the alert text early. The literal \n becomes a line break between the
        ' method name and the message.
        msg = msg & "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"
        Response.Write(msg)
    End Sub

End Class
