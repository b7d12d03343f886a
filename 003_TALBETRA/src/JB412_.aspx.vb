' Each request reads the session's parameter structure, builds one SQL query for division 12 of
' the chosen fiscal year and prefecture, and runs it over ODBC. The first result table is bound to
' the local report JB412印.rdlc, and the rendered PDF is written back as the response.
' Sql_Select_Set depends on the fields Page_Load copies from the session, so that copy must happen
' first. Page_Load owns the database connection and closes it in Finally on success, on the
' Response.End abort and on failure. Errors surface through JMsgBox as a browser alert.
Imports Microsoft.Reporting.WebForms
Imports System.Web

Public Class JB412印
    Inherits System.Web.UI.Page

#Region "変数宣言"
    ''' <summary>
    ''' These fields mirror the session parameter structure for this request and are set in
    ''' Page_Load before the query is built.
    ''' </summary>
    Dim guserid As String                        ' ユーザーID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer               ' 都道府県（委託元コード）
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                  ' 保険者（委託先コード）
    Dim gﾈﾝｹﾞﾂ As Date                           ' 年月
    Dim gﾈﾝﾄﾞ As Date                            ' 年度
    Dim gdiv As Integer                          ' 引数（処理区分）
    Dim gmenu As String                          ' 所属画面
    Dim gikbn1 As Integer                        ' 引数（行きPG制御１）
    Dim gikbn2 As Integer                        ' 引数（行きPG制御２）
    Dim gikbn3 As Integer                        ' 引数（行きPG制御３）
    Dim gskbn1 As String                         ' 引数（制御区分１）
    Dim gskbn2 As String                         ' 引数（制御区分２）
    Dim gskbn3 As String                         ' 引数（制御区分３）
    Dim gchkkey As String                        ' 画面精査キー
    ''' <summary>
    ''' The declared upper bound 8 means nine elements, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk() As String = New String(8) {}   ' 排他キー

    Dim cm As New ClsCommon
    ''' <summary>
    ''' This is Nothing until Page_Load casts Session("Param") into it.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = Nothing
#End Region

    ''' <summary>
    ''' Steps run in order: session check, field copy, screen key, query text, then connect, query,
    ''' render and write inside the Try.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'セッションタイムアウト時、ログインフォームに戻る
        If Session("Param") Is Nothing Then
            ' Redirect with its default end-response behavior stops the request, so the copies
            ' below are not reached with a Nothing pm.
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

        ' Each part has a fixed width, e.g. fiscal year 2021, month 2021-09, prefecture 27,
        ' insurer 120, division 3 give "2021"+"202109"+"27"+"120"+"03" = "20212021092712003".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'レポートパスの設定取得
        Dim rptPath As String
        ' This is the physical root folder of the application, to which the .rdlc file name is
        ' added.
        rptPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim dbAccess As OdbcDbIf
        Dim dgv As System.Data.DataSet
        Dim rdc As ReportDataSource
        Dim StrSql As String
        Dim rp As ReportParameterCollection

        dbAccess = New OdbcDbIf()
        dgv = New System.Data.DataSet("DataSet1")
        rdc = New ReportDataSource()

        ' The SQL depends only on the fields set above, so it is built before connecting.
        StrSql = Sql_Select_Set()

        Try
            '2.DataControllerを介してデータベースに接続する
            dbAccess.Connect("kokuho", "kokuho", "kokuho", -1)

            '3.Sql文を実行し、その結果を受け取る。
            dgv = dbAccess.ExecuteSql3(StrSql, -1)

            '4.引数をレポートに渡す

            ReportViewer1.Reset()   '既存レポートのクリア
            ' レポートファイルの設定
            ReportViewer1.LocalReport.ReportPath = rptPath + "JB412印.rdlc"

            ' データソースの設定
            rdc.Name = "DataSet1"
            ' Only the first table is bound; "DataSet1" has to equal the dataset name inside the
            ' .rdlc.
            rdc.Value = dgv.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rdc)

            ' レンダリング
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' The PDF bytes form the entire response body.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException, which the first Catch absorbs, so a normal
            ' finish goes through that Catch and then Finally.
            Response.End()

            dgv.Dispose()
            rdc = Nothing

        Catch ex As Threading.ThreadAbortException
            'Response.Endで発生するスレッド中止例外をキャッチ
        Catch ex As Exception
            ' Connect, query and render errors all end here as an alert with the method name and
            ' the exception message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Finally runs on every exit path, the Response.End abort included.
            dbAccess.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' The complete query is returned as text with field values inlined. It returns one row per
    ''' JB04001 row of division 12 for the year and prefecture, joined to names, print status and
    ''' era rows.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim rtn As String

        rtn = ""
        rtn = "select "
        rtn += " tb1.NENDO as tb1_NENDO"
        rtn += ",tb1.TCD as tb1_TCD"
        rtn += ",tb1.HCD as tb1_HCD"
        rtn += ",tb1.JB0012 as tb1_JB0012"
        rtn += ",tb1.JB0013 as tb1_JB0013"
        rtn += ",tb1.JB0014 as tb1_JB0014"
        rtn += ",tb1.JB0015 as tb1_JB0015"
        rtn += ",tb2.件数03 as tb2_件数03"
        rtn += ",tb2.JB001203 as tb2_JB001203"
        rtn += ",tb2.JB001303 as tb2_JB001303"
        rtn += ",tb2.JB001403 as tb2_JB001403"
        rtn += ",tb2.JB001503 as tb2_JB001503"
        ' These are era labels for four consecutive years, from two before the fiscal year to one
        ' after, stripped of spaces and repeated on every row.
        rtn += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        rtn += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        rtn += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        rtn += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        rtn += ", hm1.TNM as hm1_TNM"
        rtn += ", hm1.HNM as hm1_HNM"
        rtn += ", tm1.TNM as tm1_TNM"
        ' The old insurer code is taken when positive. 'FM000' pads to three digits without a
        ' leading space, e.g. 42 becomes "042".
        rtn += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        rtn += ", jm1.印刷F as jm1_印刷F"
        rtn += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        rtn += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        rtn += ", gm1.GENGO as gm1_GENGO"
        rtn += ", gm1.SDATE as gm1_SDATE"
        rtn += ", gm2.GENGO as gm2_GENGO"
        rtn += ", gm2.SDATE as gm2_SDATE"
        rtn += ", gm3.GENGO as gm3_GENGO"
        rtn += ", gm3.SDATE as gm3_SDATE"

        Dim sdate As Date
        ' And binds before Or, so the test reads (1 to 299) or 0 or 999. Matching codes go back
        ' three months from the target month, all others two, e.g. month 2021-01 gives 2020-10 for
        ' code 0 and 2020-11 for code 500.
        sdate = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' This column uses the default Date-to-String conversion rather than the yyyyMMdd text
        ' used in the era joins.
        rtn += ",'" & sdate & "' as stuki"

        rtn += " from JB04001 as tb1"

        ' As an inner join, it excludes JB04001 rows lacking a JB04002 row with the same year,
        ' prefecture and division.
        rtn += " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        ' Master-table left joins keep all tb1 rows, with nulls where no master row matches.
        rtn += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        rtn += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on all selected columns merges duplicate status rows, and only the
        ' prefecture-level row (HCD 0, DIV 'J') is joined.
        rtn += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' Each GENGO alias takes the era whose SDATE to EDATE range covers a yyyyMMdd date: gm1
        ' the fiscal year, gm2 the month, gm3 the computed start month. Without a match its
        ' columns are null.
        rtn += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        rtn += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        rtn += " left join GENGO as gm3 on gm3.SDATE <= '" & sdate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sdate.ToString("yyyyMMdd") & "'"

        ' The year enters via the default Date-to-String conversion and the prefecture as an
        ' integer; division 12 selects this report's rows.
        rtn += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.DIV = 12"
        ' Rows come out grouped by year and prefecture, ordered by insurer code.
        rtn += " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"

        rtn += ";"


        Return rtn

    End Function

#Region "JMsgBox メッセージボックス表示"
    ''' <summary>
    ''' メッセージボックス表示
    ''' </summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String                           ' msgbox
        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks so each argument fits inside the
        ' single-quoted literal. The two-character "\n" becomes a line break in the alert text.
        msg &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg &= "<" & "/script>"
        ' The script goes directly into the response during Page_Load, before any page markup.
        Response.Write(msg)
    End Sub
#End Region

End Class
