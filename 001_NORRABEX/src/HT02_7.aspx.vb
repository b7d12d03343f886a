' Renders the HT02印7.rdlc report as PDF for the prefecture, fiscal year and insurer selection held
' in the session parameter structure. Page_Load checks the session, copies its values into page
' fields, has Sql_Select_Set build a query from those fields and runs it through OdbcDbIf. It then
' binds the first result table as DataSet1 and writes the rendered bytes as the whole response.
' Cleanup of the connection and data set sits in Finally, so it runs whether rendering succeeds,
' fails or ends the response.
Imports NORRABEX.ClsCommon
Imports System.Math
Imports Microsoft.Reporting
Imports Microsoft.Reporting.WebForms
Imports System.Web
Public Class HT02印7
    Inherits System.Web.UI.Page

    '共通変数宣言
    Private guserid As String                 'ユーザID

    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer   '都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer      '保険者番号
    Private gﾈﾝｹﾞﾂ As Date               '年月
    Private gﾈﾝﾄﾞ As Date                '年度
    Private gdiv As Integer             '保険者区分
    Private gmenu As String             'メニュー　1:前期 , 2:後期
    Private gikbn1 As Integer           '表示枠（1:すべて表示、0:絞り込み表示）
    Private gikbn2 As Integer           '表示枠（1:すべて表示、0:絞り込み表示）
    Private gikbn3 As Integer           '表示枠（1:すべて表示、0:絞り込み表示）
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    ''' <summary>
    ''' Holds nine entries, indexes 0 to 8.
    ''' </summary>
    Private gupdchk(8) As String 'データ更新チェック

    '初期処理
    Private cm As New ClsCommon          '共通クラス
    Private pm As New Param_Struct       'パラメータ

    ''' <summary>
    ''' A successful request ends inside this method after the PDF bytes are written, so no page
    ''' markup follows them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'ログインチェック
        If Session("Param") Is Nothing Then
            ' Redirect aborts the thread, so execution continues past this check only when the
            ' session holds a parameter structure.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), Param_Struct)       'パラメータ共通部
        End If

        'パラメーター値をｾｯﾄ
        guserid = pm.guserid                                 'ユーザID

        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ               '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                   '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                 '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                   '年度
        gdiv = pm.gdiv                                       '保険者区分
        gmenu = pm.gmenu                                     'メニュー　0:全て , 1:一般のみ , 2:退一のみ  , 3:退三のみ
        gikbn1 = pm.gikbn1                                   '表示枠（1:すべて表示、0:絞り込み表示）
        gikbn2 = pm.gikbn2                                   '表示枠（1:すべて表示、0:絞り込み表示）
        gikbn3 = pm.gikbn3                                   '表示枠（1:すべて表示、0:絞り込み表示）
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Joins the four-digit year, the six-digit year-month, a two-digit prefecture, a
        ' three-digit insurer and a two-digit division; e.g. prefecture 12, insurer 305 and
        ' division 2 add "12", "305" and "02".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") _
                & gﾈﾝｹﾞﾂ.ToString("yyyyMM") _
                & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") _
                & gdiv.ToString("d2")

        ' Physical path of the application root; the report file is looked up there by name.
        Dim ReportPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim dbCn As New OdbcDbIf        'DBアクセス処理用クラス
        Dim dstbl As New DataSet("DataSet1")
        Dim RptDataSource As New ReportDataSource()
        Dim SqlTxt As String

        ' Has to follow the field copies above, because the query text is built from them.
        SqlTxt = Sql_Select_Set()           'SQL文作成

        Try
            dbCn.Connect("kokuho", "kokuho", "kokuho", -1)   'DB接続
            ' Only Tables(0) of the returned set feeds the report.
            dstbl = dbCn.ExecuteSql3(SqlTxt, -1)    'DB読込

            '帳票PATH指定
            ReportViewer1.Reset()
            ' The preceding Reset drops any earlier definition and data sources before this report
            ' and its single source are set.
            ReportViewer1.LocalReport.ReportPath = ReportPath & "HT02印7.rdlc"

            '帳票作成
            RptDataSource.Name = "DataSet1"
            ' DataSet1 must match the dataset name declared in the rdlc file for the report to
            ' find its rows.
            RptDataSource.Value = dstbl.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(RptDataSource)

            'PDF出力
            Dim renderBytes As Byte()
            '出力形式をPDFに指定
            renderBytes = ReportViewer1.LocalReport.Render("PDF")

            ' Response.End raises a ThreadAbortException, which the empty catch below absorbs so a
            ' finished download is not reported as a failure.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(renderBytes)                       'クライアント側にPDFデータバイナリを吐き出す
            Response.End()
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, such as connecting, querying or rendering, becomes a JavaScript
            ' alert with the method name and the exception message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Also runs after Response.End's abort, so the connection is closed and the data set
            ' released on every path.
            dbCn.Disconnect()
            dstbl.Dispose()
            RptDataSource = Nothing
        End Try

    End Sub

    'SQL文作成
    Private Function Sql_Select_Set() As String

        ' Session values are inlined into the text as literals; the aliases carry their
        ' table-alias prefix so same-named columns stay distinct for the report.
        Dim SQLTxt As String
        SQLTxt = ""

        SQLTxt = "select "              '表示項目
        SQLTxt += " tb1.H0014 as tb1_H0014"
        SQLTxt += ",tb1.H0004 as tb1_H0004"
        SQLTxt += ",tb1.H0294 as tb1_H0294"
        SQLTxt += ",tb1.H0101 as tb1_H0101"

        SQLTxt += ",tb1.H0102 as tb1_H0102"
        SQLTxt += ",tb1.H0103 as tb1_H0103"
        SQLTxt += ",tb1.H0061 as tb1_H0061"
        SQLTxt += ",tb1.H0062 as tb1_H0062"

        SQLTxt += ",tb1.H0063 as tb1_H0063"
        SQLTxt += ",tb1.H0064 as tb1_H0064"
        SQLTxt += ",tb1.H0065 as tb1_H0065"
        SQLTxt += ",tb1.H0071 as tb1_H0071"

        SQLTxt += ",tb1.H0072 as tb1_H0072"
        SQLTxt += ",tb1.H0073 as tb1_H0073"
        SQLTxt += ",tb1.H0074 as tb1_H0074"
        SQLTxt += ",tb1.H0075 as tb1_H0075"

        SQLTxt += ",tb1.H0081 as tb1_H0081"
        SQLTxt += ",tb1.H0082 as tb1_H0082"
        SQLTxt += ",tb1.H0083 as tb1_H0083"
        SQLTxt += ",tb1.H0084 as tb1_H0084"

        SQLTxt += ",tb1.H0085 as tb1_H0085"
        SQLTxt += ",tb1.H0091 as tb1_H0091"
        SQLTxt += ",tb1.H0092 as tb1_H0092"
        SQLTxt += ",tb1.H0093 as tb1_H0093"

        SQLTxt += ",tb1.H0094 as tb1_H0094"
        SQLTxt += ",tb1.H0095 as tb1_H0095"
        SQLTxt += ",tb1.H0015 as tb1_H0015"
        SQLTxt += ",tb1.H0005 as tb1_H0005"

        SQLTxt += ",tb1.H0295 as tb1_H0295"
        SQLTxt += ",tb1.TCD as tb1_TCD"
        SQLTxt += ",tb1.HCD as tb1_HCD"
        SQLTxt += ",tb1.STUKI as tb1_STUKI"

        SQLTxt += ",tb1.ETUKI as tb1_ETUKI"
        SQLTxt += ",tb1.H0105 as tb1_H0105"
        SQLTxt += ",tb1.H0121 as tb1_H0121"
        SQLTxt += ",tb1.H0123 as tb1_H0123"

        SQLTxt += ",tb1.H0124 as tb1_H0124"
        SQLTxt += ",tb1.H0122 as tb1_H0122"
        SQLTxt += ",tb1.H0141 as tb1_H0141"
        SQLTxt += ",tb1.H0142 as tb1_H0142"

        SQLTxt += ",tb1.H0143 as tb1_H0143"
        SQLTxt += ",tb1.H0144 as tb1_H0144"
        SQLTxt += ",tb1.H0145 as tb1_H0145"
        SQLTxt += ",tb1.NENDO as tb1_NENDO"

        SQLTxt += ", hm1.TNM as hm1_TNM"
        SQLTxt += ", hm1.HNM as hm1_HNM"
        SQLTxt += ", tm1.TNM as tm1_TNM"
        ' Zero-pads to three digits the old code when oldhcd is positive, else hcd; e.g. oldhcd 12
        ' gives "012", and FM suppresses the sign space.
        SQLTxt += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLTxt += ", jm1.印刷F as jm1_印刷F"                 '2015.11.17
        SQLTxt += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"         '2015.11.17
        SQLTxt += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Builds the era name plus the year within the era: STUKI's year minus the year in SDATE's
        ' first four characters, plus one; a row whose start month falls in the era's first year
        ' shows the era name followed by 1. A missing era match makes the label null.
        SQLTxt += ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        SQLTxt += ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"

        SQLTxt += ", gm1.GENGO as gm1_GENGO"
        SQLTxt += ", gm1.SDATE as gm1_SDATE"
        SQLTxt += ", gm2.GENGO as gm2_GENGO"
        SQLTxt += ", gm2.SDATE as gm2_SDATE"
        SQLTxt += ", gm3.GENGO as gm3_GENGO"
        SQLTxt += ", gm3.SDATE as gm3_SDATE"

        Dim WDATE As Date
        ' With And taking precedence over Or, insurers 1 to 299, 0 and 999 use three months before
        ' gﾈﾝｹﾞﾂ and every other number uses two; e.g. insurer 999 goes back three months and
        ' insurer 400 two. Both DateAdd calls are evaluated by IIf.
        WDATE = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date goes in through the default string conversion, so this column's text format
        ' depends on the server culture.
        SQLTxt += ",'" & WDATE & "' as stuki"

        SQLTxt += " from HENKT02 as tb1"

        SQLTxt += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD"
        SQLTxt += " and  hm1.HCD = tb1.HCD"
        SQLTxt += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GROUP BY over all selected columns removes duplicate status rows; distinct rows left
        ' for one insurer each match and repeat its HENKT02 row.
        SQLTxt += " left join"
        SQLTxt += " (select NENDO , TCD , HCD , DIV ," '2015.11.17
        SQLTxt += " 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間"     '2015.11.17
        SQLTxt += " from 状況F group by NENDO , TCD , HCD , DIV ," '2015.11.17
        SQLTxt += " 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間"    '2015.11.17
        SQLTxt += ") as jm1"                '2015.11.17
        SQLTxt += " on jm1.NENDO=tb1.NENDO"
        SQLTxt += " and jm1.TCD=tb1.TCD"
        SQLTxt += " and jm1.HCD=tb1.HCD"
        ' Only DIV 'K' status rows are joined; unmatched rows leave the jm1 columns null.
        SQLTxt += " and jm1.DIV='K'"

        ' Era bounds are compared as text with yyyyMMdd strings, which orders like dates only if
        ' SDATE and EDATE hold eight-digit strings; gm1, gm2 and gm3 take the fiscal-year date,
        ' the month and WDATE.
        SQLTxt += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLTxt += " AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLTxt += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQLTxt += " AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQLTxt += " left join GENGO as gm3 on gm3.SDATE <= '" & WDATE.ToString("yyyyMMdd") & "'"
        SQLTxt += " AND gm3.EDATE >= '" & WDATE.ToString("yyyyMMdd") & "'"
        ' gg1 and gg2 are looked up per row from its own start and end months, for the era labels
        ' above.
        SQLTxt += " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd')"
        SQLTxt += " AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        SQLTxt += " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd')"
        SQLTxt += " AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"

        'where
        SQLTxt += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQLTxt += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' Limits both branches below, so a selected insurer outside 300 to 887 yields no rows when
        ' gikbn1 is 0.
        SQLTxt += " and  tb1.HCD between 300 and 887 "
        SQLTxt += " and  ( ( "
        ' The literal gikbn1 turns the clause into "0 = 0 and HCD equals the chosen insurer" or "1
        ' = 1 and the master's SEL is 1"; values other than 0 or 1 select nothing.
        SQLTxt += " " & gikbn1 & " = 0 "
        SQLTxt += " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        SQLTxt += " )  or  ( "
        SQLTxt += " " & gikbn1 & " = 1 "
        SQLTxt += " and   "
        ' The scalar subquery must find at most one master row per TCD and HCD, or the database
        ' raises an error.
        SQLTxt += "(select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)"
        SQLTxt += "  = 1 ) )"

        'order by
        SQLTxt += " ORDER BY tb1.hcd "

        SQLTxt += ";"

        Return SQLTxt

    End Function

    ''' <summary>
    ''' Outputs an inline alert script. JavaScriptStringEncode escapes quotes and line breaks in
    ''' both texts. The VB literal \n is a plain backslash-n, which JavaScript turns into the line
    ''' break between them.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim msg As String

        msg = "<script language=javascript>"
        msg = msg & "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"

        Response.Write(msg)

    End Sub

End Class
