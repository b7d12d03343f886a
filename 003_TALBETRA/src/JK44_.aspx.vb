' Produces a PDF print of specified health guidance target records for one fiscal year, prefecture
' and insurer selection, and sends it straight to the browser. Page_Load copies the session's
' Param_Struct into the page fields, and Sql_Select_Set reads those fields to build a single
' SELECT. Page_Load runs that SELECT over ODBC and binds the first result table to the JK44印.rdlc
' local report. It then renders the report to PDF, writes the bytes and ends the response. Any
' error other than the abort from ending the response is shown as a browser alert through JMsgBox.
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports System.Web.UI
''' <summary>
''' Has no postback handling; every load repeats the whole query-and-render sequence.
''' </summary>
Public Class JK44印
    Inherits System.Web.UI.Page

    Dim guserid As String                   'ユーザＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer         '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer             '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                      '年月
    Dim gﾈﾝﾄﾞ As Date                       '年度
    Dim gdiv As Integer                     'Ｉ／Ｔ
    Dim gmenu As String                     'メニュー

    Dim gikbn1 As Integer                   'I表示区分
    Dim gikbn2 As Integer                   'J/O
    Dim gikbn3 As Integer                   'T-A
    Dim gskbn1 As String                   'I表示区分
    Dim gskbn2 As String                    'J/O
    Dim gskbn3 As String                   'T-A

    Dim gchkkey As String

    Dim gupdchk(8) As String

    Dim cm As ClsCommon = New ClsCommon()       'クラス「ClsCommon」を呼び出し
    ''' <summary>
    ''' Replaced in Page_Load by the Param_Struct held in session, so this new instance is only a
    ''' default.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct    'パラメタクラス

    ''' <summary>
    ''' The session Param must be read before Sql_Select_Set is called, because the SQL is built
    ''' from the fields filled here.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        If Session("Param") Is Nothing Then
            ' Redirect with no second argument ends the response, so the assignments below run
            ' only when Param is present.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                            'ユーザＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ          '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ              '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                              '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                '年度
        gdiv = pm.gdiv                                  'Ｉ／Ｔ
        gmenu = pm.gmenu                                'メニュー
        gikbn1 = pm.gikbn1                              'I表示区分
        gikbn2 = pm.gikbn2                              'J/O
        gikbn3 = pm.gikbn3                              'T-A
        gskbn1 = pm.gskbn1                                  'I表示区分
        gskbn2 = pm.gskbn2                              'J/O
        gskbn3 = pm.gskbn3                                  'T-A


        ' Concatenates fixed-width parts; fiscal year 2020, month 2020-06, prefecture 13, insurer
        ' 5 and gdiv 1 give "2020" "202006" "13" "005" "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical path of the application root with a trailing slash, so the .rdlc file name can
        ' be appended directly.
        Dim server_path As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim objODBC As OdbcDbIf = New OdbcDbIf()
        Dim ds As DataSet = New DataSet("DataSet1")
        Dim rds As ReportDataSource = New ReportDataSource

        Dim strSQL As String

        strSQL = Sql_Select_Set()

        Try

            objODBC.Connect("kokuho", "kokuho", "kokuho", -1)                               'データベースへ接続

            ' Only Tables(0) of the returned set is used below.
            ds = objODBC.ExecuteSql3(strSQL, -1)                                 'データセット取得

            'レポートビューアのリセット
            ReportViewer1.Reset()
            ' Reset comes first so that data sources and settings from an earlier render don't
            ' carry over onto this report.
            ReportViewer1.LocalReport.ReportPath = server_path & "JK44印.rdlc"

            ' The name must match the dataset name declared inside the .rdlc, or the report finds
            ' no data.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' Passing Nothing for device info and the out parameters renders with the PDF
            ' defaults.
            Dim pdfContent As Byte() = ReportViewer1.LocalReport.Render(
                "PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(pdfContent)
            ' Response.End stops the request by raising ThreadAbortException, which the first
            ' Catch absorbs; Finally still runs.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch ex1 As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Errors are written into the page as a script alert rather than rethrown.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            ' Disconnect runs on every path, including after Response.End.
            objODBC.Disconnect()                                                     'データベースへの接続解除
        End Try
    End Sub

    ''' <summary>
    ''' Builds one SELECT over JISK04 (tb1) joined to the insurer, prefecture, status and era
    ''' tables. Each column is aliased as table alias plus field name so the report can address the
    ''' fields, and all filter values come from the page fields set in Page_Load.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String
        strSQL = ""
        strSQL = "select "
        '-------------------------------------------------------------------------------------------------------
        strSQL = strSQL + " tb1.J0002 as tb1_J0002"                                                 '特定保健指導対象者_（J0002）通番
        strSQL = strSQL + ",tb1.J0003 as tb1_J0003"                                                 '特定保健指導対象者_（J0003）show_表記カナ
        strSQL = strSQL + ",tb1.J0004 as tb1_J0004"                                                 '特定保健指導対象者_（J0004）結果受取日
        strSQL = strSQL + ",tb1.HCD as tb1_HCD"                                                     '特定保健指導対象者_（HCD）保険者番号
        strSQL = strSQL + ",tb1.J0041 as tb1_J0041"                                                 '特定保健指導対象者_（J0041）支払基金機関コード
        strSQL = strSQL + ",tb1.J0042 as tb1_J0042"                                                 '特定保健指導対象者_（J0042）支払基金機関名
        strSQL = strSQL + ",tb1.J0043 as tb1_J0043"                                                 '特定保健指導対象者_（J0043）健診実施機関コード
        strSQL = strSQL + ",tb1.J0044 as tb1_J0044"                                                 '特定保健指導対象者_（J0044）健診実施機関名
        strSQL = strSQL + ",tb1.J0051 as tb1_J0051"                                                 '特定保健指導対象者_（J0051）支払基金代行機関コード
        strSQL = strSQL + ",tb1.J0052 as tb1_J0052"                                                 '特定保健指導対象者_（J0052）支払基金代行機関名
        strSQL = strSQL + ",tb1.J0053 as tb1_J0053"                                                 '特定保健指導対象者_（J0053）健診実施機関代行コード
        strSQL = strSQL + ",tb1.J0054 as tb1_J0054"                                                 '特定保健指導対象者_（J0054）健診実施機関代行名
        strSQL = strSQL + ",tb1.J0061 as tb1_J0061"                                                 '特定保健指導対象者_（J0061）結果通知者　郵便番号１
        strSQL = strSQL + ",tb1.J0062 as tb1_J0062"                                                 '特定保健指導対象者_（J0062）結果通知者　郵便番号２
        strSQL = strSQL + ",tb1.J0063 as tb1_J0063"                                                 '特定保健指導対象者_（J0063）結果通知者　連絡先１（ＶＡＲ 30）
        strSQL = strSQL + ",tb1.J0064 as tb1_J0064"                                                 '特定保健指導対象者_（J0064）結果通知者　連絡先２（ＶＡＲ 30）
        strSQL = strSQL + ",tb1.J0151 as tb1_J0151"                                                 '特定保健指導対象者_（J0151）事業者・労働組合名（ＶＡＲ 64）
        strSQL = strSQL + ",tb1.J0152 as tb1_J0152"                                                 '特定保健指導対象者_（J0152）事業所所在地　郵便番号（７）
        strSQL = strSQL + ",tb1.J0153 as tb1_J0153"                                                 '特定保健指導対象者_（J0153）事業所所在地（ＶＡＲ 64）
        strSQL = strSQL + ",tb1.J0154 as tb1_J0154"                                                 '特定保健指導対象者_（J0154）事業所電話番号（ＶＡＲ 20）
        strSQL = strSQL + ",tb1.NENDO as tb1_NENDO"                                                 '特定保健指導対象者_（NENDO）年度
        strSQL = strSQL + ",tb1.TCD as tb1_TCD"                                                     '特定保健指導対象者_（TCD）都道府県
        strSQL = strSQL + ",tb1.J0011 as tb1_J0011"                                                 '特定保健指導対象者_（J0011）本人情報　氏名（カナ）（ＶＡＲ 30）
        strSQL = strSQL + ",tb1.J0012 as tb1_J0012"                                                 '特定保健指導対象者_（J0012）本人情報　氏名（漢字）（ＶＡＲ 64）
        strSQL = strSQL + ",tb1.J0013 as tb1_J0013"                                                 '特定保健指導対象者_（J0013）本人情報　生年月日
        strSQL = strSQL + ",tb1.J0014 as tb1_J0014"                                                 '特定保健指導対象者_（J0014）本人情報　性別
        strSQL = strSQL + ",tb1.J0111 as tb1_J0111"                                                 '特定保健指導対象者_（J0111）Ⅰ　対象者の基本的な情報　健診実施機関番号（７）
        strSQL = strSQL + ",tb1.J0112 as tb1_J0112"                                                 '特定保健指導対象者_（J0112）Ⅰ　対象者の基本的な情報　健診受診券整理番号欄（20）
        strSQL = strSQL + ",tb1.J0113 as tb1_J0113"                                                 '特定保健指導対象者_（J0113）Ⅰ　対象者の基本的な情報　資格確認記号（２）
        strSQL = strSQL + ",tb1.J0114 as tb1_J0114"                                                 '特定保健指導対象者_（J0114）Ⅰ　対象者の基本的な情報　資格確認番号（20）
        strSQL = strSQL + ",tb1.J0131 as tb1_J0131"                                                 '特定保健指導対象者_（J0131）Ⅰ　対象者の基本的な情報　（76項目）（３）
        strSQL = strSQL + ",tb1.J0132 as tb1_J0132"                                                 '特定保健指導対象者_（J0132）Ⅰ　対象者の基本的な情報　（77項目）（３）
        strSQL = strSQL + ",tb1.J0133 as tb1_J0133"                                                 '特定保健指導対象者_（J0133）Ⅰ　対象者の基本的な情報　（82項目）（３）
        strSQL = strSQL + ",tb1.J0134 as tb1_J0134"                                                 '特定保健指導対象者_（J0134）Ⅰ　対象者の基本的な情報　（161項目）（３）
        '-------------------------------------------------------------------------------------------------------
        strSQL = strSQL + ",gm10.GENGO as gm10_GENGO"
        ' Era year = year of J0004 minus start year of the era row + 1. For example, J0004
        ' 2021-03-15 with gm10.SDATE "20190501" gives 2021-2019+1 = 3, shown as "3年3月15日" because
        ' FM drops padding. When no gm10 row matches, SDATE is null and the whole value is null.
        strSQL = strSQL + ",to_char(to_number(to_char(tb1.J0004,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0004,'FMMM月FMDD日') as gm10_WAREKI"
        ' Scalar subqueries on the same TCD/HCD pair that joins hm1.
        strSQL = strSQL + ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        strSQL = strSQL + ",(select DIV from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as DIV"

        ' Computed in .NET and embedded as quoted literals, so every row carries the same era
        ' strings: the fiscal year, up to five years ahead (Wareki1–5) and up to five years back
        ' (Wareki01–05), with spaces stripped.
        strSQL = strSQL & ",'" & cm.GetWarekiR(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"
        strSQL = strSQL & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki1"
        strSQL = strSQL & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki2"
        strSQL = strSQL & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki3"
        strSQL = strSQL & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki4"
        strSQL = strSQL & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki5"

        strSQL = strSQL & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki03"
        strSQL = strSQL & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki04"
        strSQL = strSQL & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki05"

        strSQL = strSQL + ", hm1.TNM as hm1_TNM"
        strSQL = strSQL + ", hm1.HNM as hm1_HNM"
        strSQL = strSQL + ", tm1.TNM as tm1_TNM"
        ' Prefers the old insurer code when it is positive and pads to three digits; oldhcd 7
        ' gives "007", while oldhcd 0 with hcd 12 gives "012".
        strSQL = strSQL + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL + ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL = strSQL + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL = strSQL + ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL + ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL + ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL + ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL + ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL + ", gm3.SDATE as gm3_SDATE"

        ' In VB, And binds tighter than Or, so this reads (1..299) Or 0 Or 999. Those insurers go
        ' back three months from gﾈﾝｹﾞﾂ and all others go back two. For example, with 2021-06-01,
        ' insurer 150 gives 2021-03-01 and insurer 300 gives 2021-04-01.
        Dim DStuki As Date = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' CStr formats the date with the server's current culture settings.
        strSQL = strSQL & ",'" & CStr(DStuki) & "' as stuki"

        strSQL = strSQL + " from JISK04 as tb1"
        strSQL = strSQL + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical status rows. Rows that differ in
        ' any of these columns stay separate, and each pairs with the tb1 row. Only DIV 'J' rows
        ' are matched.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Eras are matched by comparing text, which orders correctly only when SDATE and EDATE
        ' hold eight-digit yyyyMMdd text. gm1 covers the fiscal year, gm2 the year-month and gm3
        ' DStuki.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & DStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & DStuki.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0004, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0004, 'YYYYMMDD')"

        ' When gikbn1 is 0, only the session insurer is included; when it is 1, every insurer
        ' whose master SEL is 1 is included. Any other gikbn1 value matches nothing. HCD must also
        ' fall in 1–887, so gikbn1 0 with insurer 999 returns no rows.
        strSQL = strSQL & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and  " & " " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and  " & " " & gikbn1.ToString() & "= 1)) " & " and " & " tb1.HCD between 001 and 887"

        ' Sorting by insurer code gives the report its row order.
        strSQL = strSQL + " ORDER BY tb1.hcd "
        strSQL = strSQL + ";"

        Sql_Select_Set = strSQL

    End Function

    ''' <summary>
    ''' JavaScriptStringEncode escapes quotes and control characters so the messages cannot break
    ''' out of the alert string. The "\n" is a literal backslash-n in VB, which JavaScript reads as
    ''' a line break between the two messages.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        Dim strMsg As String

        strMsg = "<script language=javascript>"
        strMsg = strMsg + "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        strMsg = strMsg + "</script>"
        Response.Write(strMsg)

    End Sub

End Class
