' Renders a PDF printout as soon as the page loads. Page_Load copies the shared parameters that
' earlier screens stored in the session into the page fields. Sql_Select_Set reads those fields to
' build one SELECT over JB06012, left-joined to the insurer, prefecture, status and era tables.
' Page_Load runs that query through OdbcDbIf, binds the first result table to the local RDLC
' report and writes the rendered bytes as the response. Sql_Select_Set must therefore run only
' after the fields are filled. Failures are shown through JMsgBox as a browser alert, and the
' connection is closed in every case.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports System.Data

''' <summary>
''' The page has no controls or postback handlers of its own, so every request runs the full
''' query-and-render path in Page_Load.
''' </summary>
Public Class JB62印
    Inherits System.Web.UI.Page

    '共通パラメータ（金融機関入力画面系）
    Dim guserid As String   'ログインユーザID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer    '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date  '審査年月
    Dim gﾈﾝﾄﾞ As Date	'年度
    Dim gdiv As Integer	'処理区分
    Dim gmenu As String	'処理メニュー
    '共通パラメータ
    Dim gikbn1 As Integer		'一覧表示選択区分１
    Dim gikbn2 As Integer		'一覧表示選択区分２
    Dim gikbn3 As Integer		'一覧表示選択区分３
    Dim gskbn1 As String		'詳細選択区分１
    Dim gskbn2 As String		'詳細選択区分２
    Dim gskbn3 As String		'詳細選択区分３
    '排他キー
    Dim gchkkey As String
    '更新チェック用
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct                '共通項目

    '*** 画面 LOAD ***********************************************************************************
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '共通項目へ取得値格納
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response, so the missing session never
            ' reaches the reads of pm below.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else        'パラメータを取得する
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        '共通項目へ取得値格納
        guserid = pm.guserid                            'ログインユーザID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ          '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ              '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                            '審査年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                            '年度
        gdiv = pm.gdiv                                  '処理区分
        gmenu = pm.gmenu                                '処理メニュー
        gikbn1 = pm.gikbn1                              '一覧表示選択区分１
        gikbn2 = pm.gikbn2                              '一覧表示選択区分２
        gikbn3 = pm.gikbn3                              '一覧表示選択区分３
        gskbn1 = pm.gskbn1                              '詳細選択区分１
        gskbn2 = pm.gskbn2                              '詳細選択区分２
        gskbn3 = pm.gskbn3                              '詳細選択区分３
        ' Builds the exclusive-lock key from fixed-width parts. For example, fiscal year 2023,
        ' review month May 2023, prefecture 13, insurer 5 and division 1 give "2023" & "202305" &
        ' "13" & "005" & "01" = "20232023051300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")



        'ServerオブジェクトMapPath()は、仮想パスを物理パスに変換する
        Dim appPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim odbObj As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rs As New ReportDataSource
        Dim sqlstring As String

        '情報取得用のSQLを生成する。
        sqlstring = Sql_Select_Set()

        Try
            'データベースに接続する。
            odbObj.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            'OdbcDbIfオブジェクトを使用してSQLを実行する。
            ds = odbObj.ExecuteSql3(sqlstring, -1)

            ' Reset runs before the report path and data source are set, so that settings from an
            ' earlier render do not carry into this one.
            ReportViewer1.Reset()                                       'レポートビューアをクリア
            ReportViewer1.LocalReport.ReportPath = appPath & "JB62印.rdlc"   'レポートビューアにファイル設定
            ' The name must match the dataset name defined inside JB62印.rdlc, or the report finds
            ' no data.
            rs.Name = "DataSet1"
            ' Only the first table of the returned DataSet is bound to the report.
            rs.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rs)

            ' Variables 
            Dim warnings As Warning()
            Dim streamids As String()
            Dim mimeType As String
            Dim encoding As String
            Dim extension As String

            'PDF作成
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, _
                   mimeType, encoding, extension, streamids, warnings)

            ' ブラウザにHTTPレスポンス出力
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the page by raising ThreadAbortException, which the first Catch
            ' absorbs, while Finally still disconnects.
            Response.End()

            ds.Dispose()
            rs = Nothing

        Catch ex As System.Threading.ThreadAbortException
            'Response.End による例外は無視
        Catch ex As Exception
            ' Any other error, from the connection, the query or rendering, is shown to the user
            ' as an alert instead of a PDF.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            odbObj.Disconnect()
        End Try

    End Sub

    '**************************************************************************************************
    '*
    '* 機能：  情報取得用のSQL文を生成する。
    '*
    '* 引数:    なし
    '*
    '* 戻り値： SQL文
    '*
    '*************************************************************************************************
    Private Function Sql_Select_Set() As String

        Dim sql As String = ""

        sql = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.JB0014 as tb1_JB0014"
        sql += ",tb1.JB0015 as tb1_JB0015"
        sql += ",tb1.JB0016 as tb1_JB0016"
        sql += ",tb1.JB0017 as tb1_JB0017"
        sql += ",tb1.JB0018 as tb1_JB0018"
        sql += ",tb1.JB0021 as tb1_JB0021"
        sql += ",tb1.JB0022 as tb1_JB0022"
        sql += ",tb1.JB0024 as tb1_JB0024"
        sql += ",tb1.JB0025 as tb1_JB0025"
        sql += ",tb1.JB0026 as tb1_JB0026"
        sql += ",tb1.JB0027 as tb1_JB0027"
        sql += ",tb1.JB0028 as tb1_JB0028"
        sql += ",tb1.JB0031 as tb1_JB0031"
        sql += ",tb1.JB0032 as tb1_JB0032"
        sql += ",tb1.JB0034 as tb1_JB0034"
        sql += ",tb1.JB0035 as tb1_JB0035"
        sql += ",tb1.JB0036 as tb1_JB0036"
        sql += ",tb1.JB0037 as tb1_JB0037"
        sql += ",tb1.JB0038 as tb1_JB0038"
        sql += ",tb1.JB0041 as tb1_JB0041"
        sql += ",tb1.JB0051 as tb1_JB0051"
        sql += ",tb1.JB0061 as tb1_JB0061"
        sql += ",tb1.JB0073 as tb1_JB0073"
        sql += ",tb1.JB0074 as tb1_JB0074"
        sql += ",tb1.JB0075 as tb1_JB0075"
        sql += ",tb1.JB0076 as tb1_JB0076"
        sql += ",tb1.JB0077 as tb1_JB0077"
        sql += ",tb1.JB0078 as tb1_JB0078"
        sql += ",tb1.JB0081 as tb1_JB0081"
        sql += ",tb1.JB0083 as tb1_JB0083"
        sql += ",tb1.JB0084 as tb1_JB0084"
        sql += ",tb1.JB0085 as tb1_JB0085"
        sql += ",tb1.JB0086 as tb1_JB0086"
        sql += ",tb1.JB0087 as tb1_JB0087"
        sql += ",tb1.JB0088 as tb1_JB0088"
        sql += ",tb1.JB0091 as tb1_JB0091"
        sql += ",tb1.JB0093 as tb1_JB0093"
        sql += ",tb1.JB0094 as tb1_JB0094"
        sql += ",tb1.JB0095 as tb1_JB0095"
        sql += ",tb1.JB0096 as tb1_JB0096"
        sql += ",tb1.JB0097 as tb1_JB0097"
        sql += ",tb1.JB0098 as tb1_JB0098"
        sql += ",tb1.HCD as tb1_HCD"
        '保険者マスタから追加
        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        ' Prefers the old insurer code when it is positive and pads the code to three digits, so 7
        ' becomes "007".
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '状況県F
        sql += ", jm1.印刷F as jm1_印刷F"
        sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        '元号マスタより追加
        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"
        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"
        ' VB binds And tighter than Or, so insurers 1–299, 0 and 999 step back three months and
        ' all others step back two. For example, with a review month of 2023-05-01, insurer 100
        ' gives 2023-02-01 and insurer 300 gives 2023-03-01.
        Dim wdate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date is turned into text by the default culture-based conversion and returned as the
        ' constant column stuki.
        sql += ",'" & wdate & "' as stuki"
        sql += " from JB06012 as tb1"
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column collapses duplicate status rows. The join is fixed to
        ' HCD 000 and DIV 'J', so the same status row serves every insurer of the year and
        ' prefecture.
        sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        '元号マスタ
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm3 on gm3.SDATE <= '" & wdate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wdate.ToString("yyyyMMdd") & "'"

        ' The fiscal year is compared as the Date's default text form, while the prefecture and
        ' insurer codes below are inserted as bare numbers.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sql += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sql += " and  tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sql += ";"


        Return sql
    End Function

    ''' <summary>
    ''' Writes an alert script into the response. JavaScriptStringEncode escapes quotes and line
    ''' breaks so both texts stay inside the literal, and "\n" puts the routine name and the message
    ''' on separate lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim mst As String
        mst = "<script language=javascript>"
        mst = mst & "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        mst = mst & "</script>"
        Response.Write(mst)
    End Sub

End Class
