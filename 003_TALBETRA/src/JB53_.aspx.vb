''' <summary>
''' Produces a PDF report for the session's year and prefecture when the page loads. Page_Load
''' copies the session parameters into fields, builds a SELECT with Sql_Select_Set and fetches it
''' through OdbcDbIf. It then gives the first result table to a local RDLC report under the name
''' DataSet1 and writes the rendered bytes straight to the response. Response.End finishes the
''' request by throwing ThreadAbortException, which is caught and ignored; any other error is shown
''' through JMsgBox. The connection is closed in Finally.
''' </summary>
Public Class JB53印
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer

    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

    '共通クラス
    Dim cm As New ClsCommon

    'ページデータ
    Dim pm As New ClsCommon.Param_Struct

    '--ログインユーザー
    Dim guserid As String
    '--当初都道府県 （国保連=00 ・・・・）
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    '--保険者 （都道府県計=0,市町村計=999,組合計=888,・・・）
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    '--年月日（対象年度）
    Dim gﾈﾝｹﾞﾂ As DateTime
    ''' <summary>
    ''' Holds the target year. The query uses it both in its default string form and as yyyyMMdd.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As DateTime
    '--処理コードに対しての追加項目
    Dim gdiv As Integer
    '--メニューのパス文字列
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Page_Load fills this by joining the year (4 digits), year-month (6), prefecture (2), insurer
    ''' (3) and div (2). For example, prefecture 13, insurer 999 and div 6 add 1399906 after the ten
    ''' date digits.
    ''' </summary>
    Dim gchkkey As String

    ''' <summary>
    ''' The upper bound is 8, so the array holds nine entries, indices 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'セッションデータがない場合はログインページへ
        If Session("Param") Is Nothing Then
            ' Redirect ends the response here, so the rest of Page_Load runs only when a session
            ' Param is present.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        'ログインユーザー
        guserid = pm.guserid
        '当初都道府県 （国保連=00 ・・・・）
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        '保険者 （都道府県計=0,市町村計=999,組合計=888,・・・）
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        '年月日（対象年度）
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        '処理コードに対しての追加項目
        gdiv = pm.gdiv
        '遷移前のMENUを格納
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        'チェックキーの設定
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
                    gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & _
                    gdiv.ToString("d2")

        '報告書のパス
        Dim strDirF As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim oraDb As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rd As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim strSQL As String

        strSQL = Sql_Select_Set()

        Try
            ' Connecting inside Try means Finally disconnects even when the connect or the query
            ' fails.
            oraDb.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1) '本番DB接続

            '処理記述
            'データ取得
            ds = oraDb.ExecuteSql3(strSQL, -1)

            '↓ここまでの内容は、SQLを組み立ててデータセットを取得するまで

            ReportViewer1.Reset()
            '＜ここを環境に合わせて変更する＞　※　インストールしたフォルダ指定（RDLCがあるフォルダ）
            ReportViewer1.LocalReport.ReportPath = strDirF & "JB53印.rdlc"
            ' This name must match the dataset name inside JB53印.rdlc, which is loaded from the
            ' application's root folder.
            rd.Name = "DataSet1"
            rd.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)
            Dim bytes As Byte()
            ' Renders the whole report to PDF in memory, with no device settings passed.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            ' Ends the request once the PDF is written. The ThreadAbortException it raises is
            ' caught by the first Catch.
            Response.End()
            ds.Dispose()
            rd = Nothing
        Catch threx As System.Threading.ThreadAbortException
            '正式に終了するとスレッドアボートが発生する。
        Catch ex As Exception
            ' Any other error reaches the browser as an alert through JMsgBox.
            JMsgBox("Page_Load", ex.Message)
        Finally
            oraDb.Disconnect()
        End Try

    End Sub

#Region "Reportデータソース作成"
    ''' <summary>
    '''レポートＳＱＬ作成
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        ' Builds one SELECT that inner-joins JB05031 and JB05032 on year and prefecture. The
        ' master, status and era rows are added by left join, so a missing master row still yields
        ' the data row, with nulls.
        Sql_Select_Set = "select "


        Sql_Select_Set &= " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set &= ",tb1.TCD as tb1_TCD"
        Sql_Select_Set &= ",tb1.JB0002 as tb1_JB0002"
        Sql_Select_Set &= ",tb1.JB0011 as tb1_JB0011"
        Sql_Select_Set &= ",tb1.JB0012 as tb1_JB0012"
        Sql_Select_Set &= ",tb1.JB0013 as tb1_JB0013"
        Sql_Select_Set &= ",tb1.JB0010 as tb1_JB0010"
        Sql_Select_Set &= ",tb1.JB0014 as tb1_JB0014"
        Sql_Select_Set &= ",tb2.JB001103 as tb2_JB001103"
        Sql_Select_Set &= ",tb2.JB001203 as tb2_JB001203"
        Sql_Select_Set &= ",tb2.JB001303 as tb2_JB001303"
        Sql_Select_Set &= ",tb2.JB001403 as tb2_JB001403"

        ' Era labels for two years back through one year ahead are computed here, with spaces
        ' removed, and sent as constant string columns, so the report needs no date logic of its
        ' own.
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        Sql_Select_Set &= ", hm1.TNM as hm1_TNM"
        Sql_Select_Set &= ", hm1.HNM as hm1_HNM"
        Sql_Select_Set &= ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is above zero and hcd otherwise, padded to three digits, e.g. 7
        ' gives 007.
        Sql_Select_Set &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        'R1.09 チェック関連の処理のため追加
        Sql_Select_Set &= ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql_Select_Set &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        Sql_Select_Set &= ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set &= ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set &= ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set &= ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set &= ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set &= ", gm3.SDATE as gm3_SDATE"
        '2018. 6.15 集計月を変更したいという要望
        '2.基金は、12月末で如何でしょう。（紙媒体のみです）
        Dim stuki As DateTime = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is three months before gﾈﾝｹﾞﾂ for insurer codes 0, 1 to 299 and 999, and two
        ' months before for any other code. For a gﾈﾝｹﾞﾂ in June, code 100 gives March and code
        ' 888 gives April. It is emitted in the DateTime's default string form.
        Sql_Select_Set &= ",'" & stuki & "' as stuki"

        Sql_Select_Set &= " from JB05031 as tb1"
        Sql_Select_Set &= " inner join JB05032 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        Sql_Select_Set &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD" 'R1.06
        Sql_Select_Set &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery returns distinct rows of 状況県F. Only rows with HCD 000 and DIV 'J'
        ' for the same year and prefecture are joined, and each such row repeats the report row.
        Sql_Select_Set &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' Each GENGO join takes the era row whose SDATE to EDATE span contains a date, compared as
        ' yyyyMMdd strings. gm1 uses the target year, gm2 uses gﾈﾝｹﾞﾂ and gm3 uses stuki.
        Sql_Select_Set &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Filters by the session year and prefecture code, not by insurer.
        Sql_Select_Set &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                    "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Sorts by year, prefecture and JB0002, which fixes the row order the report receives.
        Sql_Select_Set &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"

        Sql_Select_Set &= ";"


    End Function
#End Region

#Region "　メッセージの表示　"
    ''' <summary>
    ''' JavaScript-string-encodes both message parts and writes the alert script directly into the
    ''' response at the current output position.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String = "<script language=javascript>"
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "</script>"
        Response.Write(msg)
    End Sub
#End Region

End Class
