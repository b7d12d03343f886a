' Produces a PDF report of JISY12 rows for the year, prefecture and insurer held in the session.
' Page_Load copies the session's Param_Struct into page fields, and Sql_Select_Set reads those
' fields, so they must be set before the query is built. The query runs over ODBC, and its first
' table is bound as DataSet1 to the local report J112印.rdlc. The rendered PDF is written straight
' to the response, which is then ended. Without a session the request goes to the login page
' instead, and any other failure is shown as an alert written by JMsgBox.
Option Strict Off
Imports System.Data.Odbc
Imports System.Web.UI.Page
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports Microsoft.Reporting.WebForms

Public Class J112印
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

    Dim guserid As String               'ログインユーザＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer      '県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer         '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                  '年月
    Dim gﾈﾝﾄﾞ As Date                   '年度
    Dim gdiv As Integer                 '事業報告の場合"03"
    Dim gmenu As String                 '呼び出し元メニュー
    Dim gikbn1 As Integer               '市町村除く一部事務組合
    Dim gikbn2 As Integer               '国保組合等
    Dim gikbn3 As Integer               '合計
    Dim gskbn1 As String                '作成中区分
    Dim gskbn2 As String                '作成済区分
    Dim gskbn3 As String                '集計済区分
    Dim gchkkey As String               'チェックキー
    ''' <summary>
    ''' Nine entries, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String            '更新チェック配列
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Filled from Session("Param") at the start of Page_Load; every g field below is copied from
    ''' it.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = Nothing

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strMappath As String
        Dim objDb As OdbcDbIf
        Dim objDs As DataSet
        Dim objRds As ReportDataSource
        Dim sel As String

        ' メニュー遷移時のセッション情報をセット
        If Session("Param") Is Nothing Then
            ' Response.Redirect ends the request here, so without Param none of the fields are
            ' read.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                                '保険者が行う場合、自動で保険者が設定されます
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv                                      '事業報告の場合"03"
        gmenu = pm.gmenu                                    '呼び出し元メニュー(DivChk_Click参照)
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' The key joins the four-digit year of gﾈﾝﾄﾞ, the yyyyMM of gﾈﾝｹﾞﾂ, the prefecture as two
        ' digits, the insurer as three and gdiv as two. For example, prefecture 7, insurer 305 and
        ' div 3 end the key with "07", "305" and "03", giving 17 characters in all.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' This is the physical path of the application root, ending in a separator, to which the
        ' report file name is appended.
        strMappath = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        objDb = New OdbcDbIf()
        objDs = New DataSet("DataSet1")
        objRds = New ReportDataSource()
        sel = Sql_Select_Set()

        Try
            'データベース接続
            objDb.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' The result comes back as a DataSet, and only its first table feeds the report.
            objDs = objDb.ExecuteSql3(sel, -1)
            'オブジェクトのリセット
            ReportViewer1.Reset()

            'オブジェクトにパスの設定
            ReportViewer1.LocalReport.ReportPath = strMappath & "J112印.rdlc"
            ' This name must match the dataset name inside the report definition, or the report
            ' cannot find its data.
            objRds.Name = "DataSet1"
            objRds.Value = objDs.Tables(0)

            'オブジェクトにデーターテーブルの設定
            ReportViewer1.LocalReport.DataSources.Add(objRds)

            '帳票イメージの出力

            Dim byteViewer As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' The PDF bytes go straight into the response with a PDF content type, in place of the
            ' page's HTML.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(byteViewer)

            ' Response.End raises ThreadAbortException; the empty Catch below swallows it, so a
            ' successful render is not reported as an error.
            Response.End()

            objDs.Dispose()

            objRds = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, whether from the connection, the query, the report file or
            ' rendering, becomes a browser alert.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            'データベース切断
            objDb.Disconnect()
        End Try

    End Sub

#Region "帳票データSQL設定"

    ''' <summary>
    ''' 帳票データSQL設定
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String
        ' The Wareki columns below are computed in .NET, not SQL. Each holds the cm.GetWarekiR
        ' label, with spaces removed, for the survey year or for one to five years either side of
        ' it, and goes into the query as a quoted literal.
        Dim Sql As String = ""
        Sql = "select "
        Sql &= " tb1.NENDO as tb1_NENDO"
        Sql &= ",tb1.TCD as tb1_TCD"
        Sql &= ",tb1.HCD as tb1_HCD"
        Sql &= ",tb1.J0091 as tb1_J0091"
        Sql &= ",tb1.J0092 as tb1_J0092"
        Sql &= ",tb1.J0101 as tb1_J0101"
        Sql &= ",tb1.J0102 as tb1_J0102"
        Sql &= ",tb1.J0111 as tb1_J0111"
        Sql &= ",tb1.J0112 as tb1_J0112"
        Sql &= ",tb1.J0114 as tb1_J0114"
        Sql &= ",tb1.J0115 as tb1_J0115"
        Sql &= ",tb1.J0161 as tb1_J0161"
        Sql &= ",tb1.J0162 as tb1_J0162"
        Sql &= ",tb1.J0221 as tb1_J0221"
        Sql &= ",tb1.J0222 as tb1_J0222"
        Sql &= ",tb1.J0181 as tb1_J0181"
        Sql &= ",tb1.J0182 as tb1_J0182"
        Sql &= ",tb1.J0184 as tb1_J0184"
        Sql &= ",tb1.J0185 as tb1_J0185"
        Sql &= ",tb1.J0121 as tb1_J0121"
        Sql &= ",tb1.J0122 as tb1_J0122"
        Sql &= ",tb1.J0301 as tb1_J0301"
        Sql &= ",tb1.J0302 as tb1_J0302"
        Sql &= ",tb1.J0141 as tb1_J0141"
        Sql &= ",tb1.J0142 as tb1_J0142"
        Sql &= ",tb1.J0144 as tb1_J0144"
        Sql &= ",tb1.J0145 as tb1_J0145"
        Sql &= ",tb1.J0501 as tb1_J0501"
        Sql &= ",tb1.J0502 as tb1_J0502"
        Sql &= ",tb1.J0511 as tb1_J0511"
        Sql &= ",tb1.J0512 as tb1_J0512"
        Sql &= ",tb1.J0521 as tb1_J0521"
        Sql &= ",tb1.J0522 as tb1_J0522"
        Sql &= ",tb1.J0524 as tb1_J0524"
        Sql &= ",tb1.J0525 as tb1_J0525"
        ' The insurer name comes from a correlated subquery on TCD and HCD; the same name also
        ' arrives through the hm1 join as hm1_HNM.
        Sql &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        '調査年度
        Sql &= ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        '調査年度 + 1年
        Sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        '調査年度 + 2年
        Sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        '調査年度 + 3年
        Sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        '調査年度 + 4年
        Sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        '調査年度 + 5年
        Sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        '調査年度 - 1年
        Sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        '調査年度 - 2年
        Sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        '調査年度 - 3年
        Sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        '調査年度 - 4年
        Sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        '調査年度 - 5年
        Sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        Sql &= ", hm1.TNM as hm1_TNM"
        Sql &= ", hm1.HNM as hm1_HNM"
        Sql &= ", tm1.TNM as tm1_TNM"
        ' The old insurer number is used when it is above 0, otherwise the current one. The
        ' pattern FM000 gives three zero-padded digits with no leading blank, so 12 prints as
        ' "012".
        Sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        Sql &= ", jm1.印刷F as jm1_印刷F"
        Sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is reduced to a 24-hour HH:MI:SS string.
        Sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the GENGO rows in force on gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki; their columns
        ' are null when no row covers the date.
        Sql &= ", gm1.GENGO as gm1_GENGO"
        Sql &= ", gm1.SDATE as gm1_SDATE"
        Sql &= ", gm2.GENGO as gm2_GENGO"
        Sql &= ", gm2.SDATE as gm2_SDATE"
        Sql &= ", gm3.GENGO as gm3_GENGO"
        Sql &= ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so insurers 1 to 299, 0 and 999 take gﾈﾝｹﾞﾂ minus three
        ' months, and every other number, such as 305, takes gﾈﾝｹﾞﾂ minus two months.
        Dim stuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki goes in here as the Date's default string form, while the gm3 join below uses its
        ' yyyyMMdd form.
        Sql &= ",'" & stuki & "' as stuki"

        Sql &= " from JISY12 as tb1"

        Sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GROUP BY over every selected column yields distinct combinations. A key with more
        ' than one distinct combination still repeats its tb1 row once per combination.
        Sql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1"
        Sql &= " on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' SDATE and EDATE are compared with yyyyMMdd strings, in which text order equals date
        ' order.
        Sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        Sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        Sql &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' When gikbn1 is 0, only the page's own insurer is reported. When it is 1, every insurer
        ' of the prefecture whose 保険者マスタ SEL is 1 is reported, so of 301 with SEL 1 and 302 with
        ' SEL 0 only 301 appears. Any other gikbn1 matches nothing. Both cases are limited to HCD
        ' 300 to 887 and DIV 01.
        Sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
             & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" _
             & "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "   and    " & gikbn1.ToString & " = 0)" _
             & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  " _
             & " and   HCD = tb1.HCD)  = 1   and    " & gikbn1.ToString & "= 1))" _
             & "   and   tb1.HCD between 300 and 887 and tb1.DIV=01"
        ' Rows come out in insurer-number order, which is the order the report lists them in.
        Sql &= " ORDER BY tb1.hcd "

        Sql &= ";"

        Return (Sql)
    End Function

#End Region

    ''' <summary>
    ''' メッセージ表示
    ''' </summary>
    ''' <param name="pMsg1">タイトルメッセージ</param>
    ''' <param name="pMsg2">表示メッセージ</param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, pMsg2 As String)
        Dim script As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks in both texts, so they stay inside
        ' the single-quoted alert literal.
        script += "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        script += "</script>"
        ' The script is written directly into the response output rather than registered with the
        ' page.
        Response.Write(script)
    End Sub

End Class
