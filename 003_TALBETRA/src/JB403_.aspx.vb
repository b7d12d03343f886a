' Builds a PDF report for one fiscal year, one prefecture and division 03, and sends it straight
' to the HTTP response. Page_Load copies the session parameters into page fields and asks
' Sql_Select_Set for a query built from those fields. It runs the query over ODBC, binds the first
' result table to the local report definition and writes the rendered bytes. Sql_Select_Set reads
' the fields, so they must be filled before it is called. Failures other than the response abort
' appear as a browser alert through JMsgBox.
Imports System.Web
Imports System.Web.UI
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc

Public Class JB403印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Per-request copies of the session parameters, refilled on every load and read by
    ''' Sql_Select_Set when it builds the query.
    ''' </summary>
    Dim guserid As String                   'ユーザーＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer          '当初:1.2...
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer              '当初:1.2...
    Dim gﾈﾝｹﾞﾂ As Date                      '当初:2017 04 01
    Dim gﾈﾝﾄﾞ As Date                       '当初:2017 04 01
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

    ''' <summary>
    ''' cm supplies GetWareki for the era-year labels; pm is replaced by the session value in
    ''' Page_Load.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' ページロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '--------------------------------
        '　セッション情報単位
        '--------------------------------
        'セッション情報の存在チェック

        If Session("Param") Is Nothing Then
            ' Redirect ends the response by raising a thread abort, so nothing below runs when the
            ' session holds no parameters.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            'OKならパラメータを取得
            pm = CType(Session("Param"), ClsCommon.Param_Struct)

        End If

        'パラメータにてぬけてきた値をセット
        guserid = pm.guserid                                        'ログインID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                     '当初:1.2...
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                         '当初:1.2...
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                         '当初:2017 04 01
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                            '当初:2017 04 01
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Key made of fixed-width pieces: year 2017, month 2017-04, prefecture 1, insurer 5 and
        ' division 3 give "2017"+"201704"+"01"+"005"+"03" = "20172017040100503".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'ReportDataSource用
        Dim strMapPath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim db_St As New OdbcDbIf                                   'DBインターフェース
        Dim ds_St As New System.Data.DataSet("DataSet1")            'データセット
        Dim rds_St As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim strSql_St As String                                     'SQL文

        ' The query is built before the Try, so an exception while building it is not turned into
        ' an alert by JMsgBox.
        strSql_St = Sql_Select_Set()

        Try
            db_St.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            'SQLの実行　SELECT
            ds_St = db_St.ExecuteSql3(strSql_St, -1)

            ' Reset drops any earlier report definition and data sources, so only the source added
            ' below is bound.
            ReportViewer1.Reset()

            'レポートファイル名セット

            ReportViewer1.LocalReport.ReportPath = strMapPath & "JB403印.rdlc"

            'データセットセット
            rds_St.Name = "DataSet1"
            ' The name "DataSet1" must match the dataset name inside the report definition; only
            ' the first table of the result is used.
            rds_St.Value = ds_St.Tables(0)    'データテーブルをセット

            ReportViewer1.LocalReport.DataSources.Add(rds_St)

            '帳票ファイル出力
            Dim bytestream As Byte() = ReportViewer1.LocalReport.Render("PDF")
            Response.ContentType = "Application/pdf"

            Response.BinaryWrite(bytestream)
            ' Response.End stops the page by raising ThreadAbortException, which the empty catch
            ' below swallows so it is not reported as an error.
            Response.End()
            ds_St.Dispose()
            rds_St = Nothing
        Catch ex1 As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure is reported as an alert titled with the method name.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path, including the abort raised by Response.End, so the connection is
            ' always closed.
            db_St.Disconnect()
        End Try
    End Sub
    ''' <summary>
    ''' SQL選択文生成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String

        ' Builds one SELECT whose column aliases are the field names the report reads; values from
        ' the page fields are spliced in as literal text.
        Dim strRtn As String = ""       'SQL文格納

        strRtn = "select "
        strRtn += " tb1.NENDO as tb1_NENDO"
        strRtn += ",tb1.TCD as tb1_TCD"
        strRtn += ",tb1.HCD as tb1_HCD"
        strRtn += ",tb1.JB0012 as tb1_JB0012"
        strRtn += ",tb1.JB0013 as tb1_JB0013"
        strRtn += ",tb1.JB0014 as tb1_JB0014"
        strRtn += ",tb1.JB0015 as tb1_JB0015"
        strRtn += ",tb2.件数03 as tb2_件数03"
        strRtn += ",tb2.JB001203 as tb2_JB001203"
        strRtn += ",tb2.JB001303 as tb2_JB001303"
        strRtn += ",tb2.JB001403 as tb2_JB001403"
        strRtn += ",tb2.JB001503 as tb2_JB001503"

        ' Era-year labels for two years before through one year after the fiscal year, as
        ' GetWareki returns them with spaces removed; a fiscal year in 2017 gives labels for 2015,
        ' 2016, 2017 and 2018.
        strRtn += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strRtn += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strRtn += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strRtn += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strRtn += ", hm1.TNM as hm1_TNM"
        strRtn += ", hm1.HNM as hm1_HNM"
        strRtn += ", tm1.TNM as tm1_TNM"
        ' Shows the former insurer code when it is positive, otherwise the current one, as three
        ' digits, so 7 becomes "007".
        strRtn += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strRtn += ", jm1.印刷F as jm1_印刷F"
        strRtn += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strRtn += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strRtn += ", gm1.GENGO as gm1_GENGO"
        strRtn += ", gm1.SDATE as gm1_SDATE"
        strRtn += ", gm2.GENGO as gm2_GENGO"
        strRtn += ", gm2.SDATE as gm2_SDATE"
        strRtn += ", gm3.GENGO as gm3_GENGO"
        strRtn += ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test is (1 to 299) or 0 or 999; those insurers use
        ' three months before the month, others two. For month 2017-04-01, insurer 150 gives
        ' 2017-01-01 and insurer 300 gives 2017-02-01.
        Dim datetime_dt As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' The date is turned into text by default conversion, so stuki follows the server
        ' culture's date format.
        strRtn += ",'" & datetime_dt & "' as stuki"


        strRtn += " from JB04001 as tb1"

        ' Keeps only tb1 rows that have a tb2 row for the same year and prefecture whose DIV01
        ' equals tb1's division.
        strRtn += " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        strRtn += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strRtn += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column removes duplicate status rows. Matching HCD 000 and
        ' DIV 'J' ties one prefecture-level status to every insurer row; several distinct status
        ' rows would repeat each insurer row.
        strRtn += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        ' Each GENGO join picks the era whose SDATE to EDATE range holds the given date as
        ' yyyyMMdd text: gm1 for the fiscal year, gm2 for the month, gm3 for the shifted month.
        strRtn += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strRtn += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strRtn += " left join GENGO as gm3 on gm3.SDATE <= '" & datetime_dt.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & datetime_dt.ToString("yyyyMMdd") & "'"

        ' Restricts the result to division 03 of the chosen year and prefecture; NENDO is compared
        ' with the date's default text form.
        strRtn += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.DIV = 03"

        ' Orders the rows by year, prefecture and insurer for the report.
        strRtn += " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        strRtn += ";"
        Sql_Select_Set = strRtn

    End Function

    ''' <summary>
    ''' 動作や警告の表示
    ''' </summary>
    ''' <param name="pMsg1">タイトル</param>
    ''' <param name="pMsg2">表示内容</param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strScript As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks so neither message can close the
        ' alert string early; the literal \n between them becomes a line break inside the alert.
        strScript += "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript += "</script>"

        ' The script goes directly into the response body rather than being registered with the
        ' page.
        Response.Write(strScript)

    End Sub


End Class
