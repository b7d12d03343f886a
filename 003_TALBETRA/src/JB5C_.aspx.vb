' Renders a local RDLC report to PDF and streams the bytes straight to the browser, so no page
' markup is produced. Page_Load copies the session parameter structure into page fields. It then
' has Sql_Select_Set build one SELECT from those fields, runs it over ODBC, binds the first result
' table to the report and ends the response. Sql_Select_Set reads the fields, so it must run only
' after they are filled. Any error other than the thread abort raised by Response.End reaches the
' browser as a script alert through JMsgBox.
Option Explicit On
Imports System.IO
Imports Microsoft.Reporting.WebForms

Public Class JB5C印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These are refilled from the session structure on every load; Sql_Select_Set reads the
    ''' prefecture number, insurer number, month and year fields.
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
    ''' <summary>
    ''' Concatenates year (4 digits), year-month (6), prefecture number (2), insurer number (3) and
    ''' div (2); e.g. year 2016, month 2016-06, prefecture 13, insurer 0, div 1 give
    ''' 20162016061300001.
    ''' </summary>
    Dim gchkkey As String
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    '******************************************************************
    '処 理 名：Page_Load処理
    '関 数 名：Page_Load
    '引    数：sender  :（被）呼び出し元のオブジェクト 
    '　　　　　e　　　:（被）呼び出し元のイベント
    '戻 り 値：無し
    '処理説明：
    '******************************************************************
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        'セッションの確認
        If Session("Param") Is Nothing Then
            ' Redirect ends the response by aborting the thread, so the parameter copy below does
            ' not run when Param is missing.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        'パラメータのセット
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 'とりあえず0(都道府県)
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
        '2016.05.23 状況県F updkeyを6桁に修正
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        '****************************************
        'レポート作成に必要な変数定義
        '****************************************
        Dim Path As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' These are declared outside the Try so that Finally can still reach the connection.
        Dim odbc As New OdbcDbIf
        Dim ds As New System.Data.DataSet("DataSet1")
        Dim rds As New ReportDataSource
        Dim SQLSTR As String

        '****************************************
        'SQL作成
        '****************************************
        SQLSTR = Sql_Select_Set()

        '****************************************
        'データベースオープン
        '****************************************
        Try
            ' Connect and query share the Try, so a failure in either goes to JMsgBox, and
            ' Disconnect still runs.
            odbc.Connect("kokuho", "kokuho", "<password>", -1)
            ds = odbc.ExecuteSql3(SQLSTR, -1)

            '=================================
            'レポート作成
            '=================================
            ReportViewer1.Reset()
            ' The report file is looked up in the application's root folder on disk.
            ReportViewer1.LocalReport.ReportPath = Path & "JB5C印.rdlc"

            ' This name must match the dataset name declared in the RDLC, or the report cannot
            ' find its data; only the first result table is bound.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            '=================================
            'PDFへのレンダリング
            '=================================
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF")

            'ブラウザへ送出
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException; the empty handler keeps it from being
            ' reported as an error, and Finally still runs.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch THREADEx As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' This is reached only when the failure comes before the PDF is written, so the
            ' browser gets an alert instead of a document.
            JMsgBox("Page_Load", ex.Message)
        Finally
            odbc.Disconnect()
        End Try

    End Sub

    '******************************************************************
    '処 理 名：SQL設定処理
    '関 数 名：Sql_Select_Set
    '引    数：無し
    '戻 り 値：SqlStr
    '処理説明：SQLの実行文作成を行う 
    '******************************************************************
    Private Function Sql_Select_Set() As String

        ' Builds one statement that pairs JB05121 rows with JB05122 for the chosen year and
        ' prefecture, adding names, print status, era rows and constant columns that the report
        ' reads by alias.
        Dim SqlStr As String = ""

        SqlStr = "select "
        SqlStr = SqlStr & " tb1.NENDO as tb1_NENDO"
        SqlStr = SqlStr & ",tb1.TCD as tb1_TCD"
        SqlStr = SqlStr & ",tb1.JB0002 as tb1_JB0002"
        SqlStr = SqlStr & ",tb1.JB0011 as tb1_JB0011"
        SqlStr = SqlStr & ",tb1.JB0012 as tb1_JB0012"
        SqlStr = SqlStr & ",tb1.JB0013 as tb1_JB0013"
        SqlStr = SqlStr & ",tb1.JB0010 as tb1_JB0010"
        SqlStr = SqlStr & ",tb1.JB0014 as tb1_JB0014"
        SqlStr = SqlStr & ",tb2.JB0911 as tb2_JB0911"
        SqlStr = SqlStr & ",tb2.JB0912 as tb2_JB0912"
        SqlStr = SqlStr & ",tb2.JB0913 as tb2_JB0913"
        SqlStr = SqlStr & ",tb2.JB0914 as tb2_JB0914"
        ' Four year labels (two years back, one back, this year, next year) come from GetWareki
        ' with spaces removed and are embedded as literals, so every row carries the same four
        ' values.
        SqlStr = SqlStr & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SqlStr = SqlStr & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SqlStr = SqlStr & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SqlStr = SqlStr & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SqlStr = SqlStr & ", hm1.TNM as hm1_TNM"
        SqlStr = SqlStr & ", hm1.HNM as hm1_HNM"
        SqlStr = SqlStr & ", tm1.TNM as tm1_TNM"
        ' Uses the old insurer code when it is above zero, otherwise the current one, each padded
        ' to three digits; e.g. oldhcd 7 gives '007'.
        SqlStr = SqlStr & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SqlStr = SqlStr & ", jm1.印刷F as jm1_印刷F"
        SqlStr = SqlStr & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SqlStr = SqlStr & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SqlStr = SqlStr & ", gm1.GENGO as gm1_GENGO"
        SqlStr = SqlStr & ", gm1.SDATE as gm1_SDATE"
        SqlStr = SqlStr & ", gm2.GENGO as gm2_GENGO"
        SqlStr = SqlStr & ", gm2.SDATE as gm2_SDATE"
        SqlStr = SqlStr & ", gm3.GENGO as gm3_GENGO"
        SqlStr = SqlStr & ", gm3.SDATE as gm3_SDATE"

        Dim wstuki As Date

        ' In VB, And binds tighter than Or. An insurer number in 1..299, or 0, or 999 gives three
        ' months before gﾈﾝｹﾞﾂ, and any other number gives two; e.g. 2016-06-01 gives 2016-03-01
        ' for insurer 0 and 2016-04-01 for insurer 300.
        wstuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date goes in through the current culture's default Date-to-String conversion, not
        ' the yyyyMMdd form used in the era joins.
        SqlStr = SqlStr & ",'" & wstuki & "' as stuki"
        '2016/4/1 JB05121・JB05122から抽出するよう変更
        '2016.05.23 状況県F updkeyを6桁に修正
        SqlStr = SqlStr & " from JB05121 as tb1"
        ' The inner join drops JB05121 rows with no JB05122 row for the same year and prefecture,
        ' and repeats a row once per match.
        SqlStr = SqlStr & " inner join JB05122 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        SqlStr = SqlStr & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' The status join after this groups 状況県F by every selected column to collapse identical
        ' rows, and keeps only HCD 000 with DIV 'J'.
        SqlStr = SqlStr & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        '2016.05.23 状況県F updkeyを6桁に修正
        SqlStr = SqlStr & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        ' Each GENGO join picks the era whose SDATE..EDATE range contains a date, compared as
        ' yyyyMMdd text: gm1 uses the year, gm2 the month and gm3 wstuki; the era columns are null
        ' when no range matches.
        SqlStr = SqlStr & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SqlStr = SqlStr & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SqlStr = SqlStr & " left join GENGO as gm3 on gm3.SDATE <= '" & wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wstuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with gﾈﾝﾄﾞ in its default string form, and the prefecture number goes
        ' in unquoted.
        SqlStr = SqlStr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Rows reach the report in JB0002 order within each year and prefecture.
        SqlStr = SqlStr & " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"

        SqlStr = SqlStr & ";"

        Return SqlStr

    End Function

    '******************************************************************
    '処 理 名：メッセージBOX処理
    '関 数 名：JMsgBox
    '引    数：pMsg1  : タイトル
    '　　　　　pMsg2  : メッセージ
    '戻 り 値：無し
    '処理説明：メッセージBOXの表示を行う 
    '******************************************************************
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        Dim wMsg As String

        wMsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters so that neither text can
        ' end the alert's string literal; the literal \n puts the message on a second line.
        wMsg = wMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        wMsg = wMsg & "</script>"

        Response.Write(wMsg)

    End Sub
End Class
