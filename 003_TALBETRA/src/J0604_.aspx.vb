' Builds a report page that, on load, takes its query parameters from the session's
' ClsCommon.Param_Struct, runs one SELECT built by Sql_Select_Set through OdbcDbIf, and streams
' the local report J0604印.rdlc back as a PDF. Page_Load copies the struct into the page fields
' first, because Sql_Select_Set reads only those fields, so the copy must come before the SQL is
' built. When the request has no session parameters, it is sent to the login page instead. Errors
' are shown to the user as a browser alert written by JMsgBox.
Imports System
Imports System.Data
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports System.Web


Public Class J0604印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are copies of the session parameter struct, filled at the start of Page_Load;
    ''' the SQL builder reads them, not pm.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String    '2019/09/09
    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing Param entry means the session is gone, so the request is redirected to the
        ' timeout login; Response.Redirect(url) ends the response, so the code below runs only
        ' when Param exists.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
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
        ' Key made of four year digits of gﾈﾝﾄﾞ, six year-month digits of gﾈﾝｹﾞﾂ, then zero-padded
        ' codes of width 2, 3 and 2; for example codes 7, 45 and 1 add "07", "045" and "01",
        ' giving a 17-character key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim rptpath As String
        Dim odb As OdbcDbIf
        Dim ds As DataSet
        Dim rds As ReportDataSource
        Dim strSQL As String

        ' Physical folder of the application root; the rdlc file is expected directly in it.
        rptpath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        ' データベース接続オブジェクトを生成
        odb = New OdbcDbIf

        ' DataSetを生成 
        ds = New DataSet("DataSet1")

        ' ReportDataSourceを生成 
        rds = New ReportDataSource

        ' データセット設定
        'DataSetを取得
        'SQL評価
        'DataSet取得
        strSQL = Sql_Select_Set()

        Try
            ' データベースに接続
            odb.Connect("kokuho", "kokuho", "<password>", -1)

            ' データ抽出
            ds = odb.ExecuteSql3(strSQL, -1)

            ' Reset clears any earlier report definition and data sources before the path and the
            ' data source are set again.
            ReportViewer1.Reset()

            ' 出力用レポートをロード
            ReportViewer1.LocalReport.ReportPath = rptpath + "J0604印.rdlc"

            ' ReportDataSource DataSet1へBindingSourceを関連付け
            rds.Name = "DataSet1"
            ' Only the first table of the result is bound, and the name "DataSet1" must match the
            ' dataset name used inside the rdlc.
            rds.Value = ds.Tables(0)

            ' LocalReportへReportDataSourceを追加
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' Nothing is passed for the device info and all out arguments, so the PDF uses the
            ' report's default settings and the rendered bytes are the whole response body.
            With ReportViewer1.LocalReport
                Dim Bytes() As Byte

                'PDFへ出力
                Bytes = .Render(
                          "PDF", Nothing, _
                          Nothing, Nothing, _
                          Nothing, Nothing, Nothing)
                Response.ContentType = "Application/pdf"

                'レポート出力
                Response.BinaryWrite(Bytes)
                ' Response.End ends the request by raising ThreadAbortException, which the empty
                ' Catch below swallows so a successful PDF is not reported as an error; the
                ' Finally block still disconnects.
                Response.End()
            End With

            '
            'オブジェクトを解放
            ds.Dispose()
            rds = Nothing

        Catch ex As Threading.ThreadAbortException
            '2017/09/02 PDF出力時のエラーを回避

        Catch ex As Exception
            ' The alert script is written into the page output; Exit Sub leaves the Try, but
            ' Finally still disconnects the database.
            Call JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' データベース切断
            odb.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the full query text; all filter values come from the page fields, so it must run
    ''' after Page_Load has copied them from the session struct.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J5222 as tb1_J5222"
        strSQL = strSQL & ",tb1.J5232 as tb1_J5232"
        strSQL = strSQL & ",tb1.J5242 as tb1_J5242"
        strSQL = strSQL & ",tb1.J5251 as tb1_J5251"
        strSQL = strSQL & ",tb1.J5252 as tb1_J5252"
        strSQL = strSQL & ",tb1.J5253 as tb1_J5253"
        strSQL = strSQL & ",tb1.J5291 as tb1_J5291"
        strSQL = strSQL & ",tb1.J5292 as tb1_J5292"
        strSQL = strSQL & ",tb1.J5293 as tb1_J5293"
        strSQL = strSQL & ",tb1.J5331 as tb1_J5331"
        strSQL = strSQL & ",tb1.J5332 as tb1_J5332"
        strSQL = strSQL & ",tb1.J5333 as tb1_J5333"
        strSQL = strSQL & ",tb1.J5441 as tb1_J5441"
        strSQL = strSQL & ",tb1.J5442 as tb1_J5442"
        strSQL = strSQL & ",tb1.J5443 as tb1_J5443"
        strSQL = strSQL & ",tb1.J5301 as tb1_J5301"
        strSQL = strSQL & ",tb1.J5303 as tb1_J5303"
        strSQL = strSQL & ",tb1.J5321 as tb1_J5321"
        strSQL = strSQL & ",tb1.J5323 as tb1_J5323"
        strSQL = strSQL & ",tb1.J5261 as tb1_J5261"
        strSQL = strSQL & ",tb1.J5262 as tb1_J5262"
        strSQL = strSQL & ",tb1.J5263 as tb1_J5263"
        strSQL = strSQL & ",tb1.J5471 as tb1_J5471"
        strSQL = strSQL & ",tb1.J5473 as tb1_J5473"
        strSQL = strSQL & ",tb1.J5281 as tb1_J5281"
        strSQL = strSQL & ",tb1.J5282 as tb1_J5282"
        strSQL = strSQL & ",tb1.J5283 as tb1_J5283"
        strSQL = strSQL & ",tb1.J5371 as tb1_J5371"
        strSQL = strSQL & ",tb1.J5373 as tb1_J5373"
        strSQL = strSQL & ",tb1.J5381 as tb1_J5381"
        strSQL = strSQL & ",tb1.J5383 as tb1_J5383"
        strSQL = strSQL & ",tb1.J5391 as tb1_J5391"
        strSQL = strSQL & ",tb1.J5393 as tb1_J5393"
        strSQL = strSQL & ",tb1.J5401 as tb1_J5401"
        strSQL = strSQL & ",tb1.J5403 as tb1_J5403"
        strSQL = strSQL & ",tb1.J5411 as tb1_J5411"
        strSQL = strSQL & ",tb1.J5413 as tb1_J5413"
        strSQL = strSQL & ",tb1.J5421 as tb1_J5421"
        strSQL = strSQL & ",tb1.J5423 as tb1_J5423"
        strSQL = strSQL & ",tb1.J5431 as tb1_J5431"
        strSQL = strSQL & ",tb1.J5432 as tb1_J5432"
        strSQL = strSQL & ",tb1.J5433 as tb1_J5433"
        strSQL = strSQL & ",tb1.J5451 as tb1_J5451"
        strSQL = strSQL & ",tb1.J5453 as tb1_J5453"
        strSQL = strSQL & ",tb1.J5302 as tb1_J5302"
        strSQL = strSQL & ",tb1.J5322 as tb1_J5322"
        strSQL = strSQL & ",tb1.J5372 as tb1_J5372"
        strSQL = strSQL & ",tb1.J5382 as tb1_J5382"
        strSQL = strSQL & ",tb1.J5392 as tb1_J5392"
        strSQL = strSQL & ",tb1.J5402 as tb1_J5402"
        strSQL = strSQL & ",tb1.J5412 as tb1_J5412"
        strSQL = strSQL & ",tb1.J5422 as tb1_J5422"
        strSQL = strSQL & ",tb1.J5434 as tb1_J5434"
        strSQL = strSQL & ",tb1.J5452 as tb1_J5452"
        strSQL = strSQL & ",tb1.J5472 as tb1_J5472"
        strSQL = strSQL & ",tb1.J5501 as tb1_J5501"
        strSQL = strSQL & ",tb1.J5511 as tb1_J5511"
        strSQL = strSQL & ",tb1.J5521 as tb1_J5521"
        strSQL = strSQL & ",tb1.J5531 as tb1_J5531"
        strSQL = strSQL & ",tb1.J5532 as tb1_J5532"
        strSQL = strSQL & ",tb1.J5533 as tb1_J5533"
        strSQL = strSQL & ",tb1.J5534 as tb1_J5534"
        strSQL = strSQL & ",tb1.J5541 as tb1_J5541"
        strSQL = strSQL & ",tb1.J5551 as tb1_J5551"
        strSQL = strSQL & ",tb1.J5561 as tb1_J5561"
        '保険者名の取得サブクエリー
        strSQL = strSQL & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as HNAME"
        '和暦印刷
        strSQL = strSQL & ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' DateAdd("yyyy", n, gﾈﾝﾄﾞ) shifts the base year by n; each formatted label has its spaces
        ' removed and is embedded as a string literal, so every row carries the same values.
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' Wareki01 (one year back) and Wareki05 (two years back) use GetWareki, while the other
        ' offsets use GetWarekiR; Wareki02 and Wareki05 are both two years back.
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        'ヘッダー情報
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive, otherwise hcd, as a three-digit zero-padded string;
        ' for example 45 becomes "045".
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" 'hcdを3文字、0埋め表示にする
        'status table
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        'GENGOテーブル
        '基本の日付
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        '処理年月の日付
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        '基準日の年の日付
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"

        'GENGOテーブルからの年号取得のため、基準日を求める
        Dim pdate As Date
        ' And binds tighter than Or, so codes 1 to 299, 0 and 999 go back three months from gﾈﾝｹﾞﾂ
        ' and all other codes go back two; for example a June month with code 150 gives March, and
        ' with code 400 gives April.
        pdate = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' pdate is joined with the default Date to string conversion of the current culture,
        ' unlike the GENGO join below, which uses yyyyMMdd.
        strSQL = strSQL & ",'" & pdate & "' as stuki"

        'ﾒｲﾝのﾃｰﾌﾞﾙ from区
        strSQL = strSQL & " from JISY07041 as tb1"

        '保険者テーブル結合（保険者名の取得のため）
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' Left joins keep every tb1 row even when no master row matches; the master columns are
        ' then null.
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        'status table
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"


        'GENGOテーブル　処理年度
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Each GENGO join picks the row whose SDATE to EDATE range holds the given date, compared
        ' as yyyyMMdd strings; gm1 uses gﾈﾝﾄﾞ, gm2 uses gﾈﾝｹﾞﾂ and gm3 uses pdate.
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & pdate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & pdate.ToString("yyyyMMdd") & "'"
        'WHERE区
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' In the clause that follows, gikbn1 = 0 keeps only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, while
        ' gikbn1 = 1 keeps every HCD whose 保険者マスタ SEL is 1. In both cases HCD must also lie
        ' between 300 and 887.
        strSQL = strSQL & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        'ＨＣＤ３００～８８７を抽出 20170602
        strSQL = strSQL & "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "   and    " & gikbn1.ToString & " = 0)" & _
            " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD   and   HCD = tb1.HCD)  = 1   and    " & gikbn1.ToString & "= 1))" & _
            "   and   tb1.HCD between 300 and 887"

        'ORDER BY
        strSQL = strSQL & " ORDER BY tb1.hcd "

        ' The statement is closed with a semicolon and returned through the function name on the
        ' next line.
        strSQL = strSQL & ";"

        Sql_Select_Set = strSQL
    End Function

    ''' <summary>
    ''' Writes a script block whose alert shows the two texts on separate lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim buf As String

        buf = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters, so a message cannot end
        ' the quoted string early; the literal \n is a line break inside the JavaScript string.
        buf = buf & "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        buf = buf & "</script>"
        Response.Write(buf)

    End Sub

End Class
