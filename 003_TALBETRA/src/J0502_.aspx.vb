' Produces a PDF report for the logged-in session. On load it reads the parameters stored in
' Session("Param"), builds one SELECT statement from them, runs it over ODBC, and binds the first
' result table to a local RDLC report, which is rendered to PDF and written as the whole response.
' Sql_Select_Set reads the fields that Page_Load copies from the session, so those assignments
' must run before it is called. The query joins JISY062 detail rows with insurer, prefecture,
' status and era tables and adds era-formatted year labels, computed in code, as constant columns.
' Errors other than the abort raised by Response.End reach the browser as an alert through
' JMsgBox.
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports System.Data
Imports System.Data.Odbc

Public Class J0502印
    Inherits System.Web.UI.Page

    Private guserid As String          'ユーザーID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer      '都道府県番号:Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer        '保険者番号:Integer
    Private gﾈﾝｹﾞﾂ As Date            '年月:yyyymm
    Private gﾈﾝﾄﾞ As Date             '年度:yyyy
    Private gdiv As Integer            '業務区分:
    Private gmenu As String            '遷移メニュー
    '----------#7----------
    Private gikbn1 As Integer     'ログイン情報の医科区分
    Private gikbn2 As Integer     'ログイン情報の歯科①区分
    Private gikbn3 As Integer     'ログイン情報の歯科②区分
    Dim gskbn1 As String     '診療期間_国保_1:国保医療分
    Dim gskbn2 As String     '診療期間_後期_2:後期医療分
    Dim gskbn3 As String     '診療期間_介護_3:介護分
    '----------#7----------
    Private gchkkey As String       'チェックキー
    Private gupdchk(8) As String      '更新チェック用

    Private cm As New ClsCommon '共通クラス
    Private pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッション情報を取得
        If Session("Param") Is Nothing Then
            ' Response.Redirect ends the request here by default, so the fields below are only
            ' filled from a real session value.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        guserid = pm.guserid                      'ユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ          '都道府県番号:Integer
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ              '保険者番号:Integer
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                        '年月:yyyymm
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                          '年度:yyyy
        gdiv = pm.gdiv                            '業務区分:
        gmenu = pm.gmenu                             '遷移メニュー
        '----------#7----------
        gikbn1 = pm.gikbn1                        'ログイン情報の医科区分
        gikbn2 = pm.gikbn2                        'ログイン情報の歯科①区分
        gikbn3 = pm.gikbn3                        'ログイン情報の歯科②区分
        gskbn1 = pm.gskbn1                        '診療期間_国保_1:国保医療分
        gskbn2 = pm.gskbn2                        '診療期間_後期_2:後期医療分
        gskbn3 = pm.gskbn3                        '診療期間_介護_3:介護分
        '----------#7----------
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2") 'チェックキー

        ' Physical path of the application root, where the .rdlc report file is expected to sit.
        Dim strRportPath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim tmpConnect As New OdbcDbIf
        Dim tmpDs As New DataSet("DataSet1")
        Dim rdsEntity As New ReportDataSource


        Dim sql As String = Sql_Select_Set()    'SQL文取得

        Try
            '----------#1----------
            '検索
            tmpConnect.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            'データセット取得
            tmpDs = tmpConnect.ExecuteSql3(sql, -1)
            '----------#1----------

            'レポート設定
            ReportViewer1.Reset()

            'レポートパス設定
            ReportViewer1.LocalReport.ReportPath = strRportPath + "J0502印.rdlc"

            ' データソースの値を設定  
            rdsEntity.Name = "DataSet1"
            ' Only the first table of the returned DataSet feeds the report, under the name
            ' "DataSet1". That name has to match the dataset name defined inside the .rdlc file,
            ' or the report cannot find its data.
            rdsEntity.Value = tmpDs.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rdsEntity)

            'PDF出力
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException, which the first
            ' Catch absorbs; the Finally block still disconnects.
            Response.End()

            tmpDs.Dispose()      'データセットリソース解放
            rdsEntity = Nothing         'データソースエンティティのリソース解放

        Catch ex As System.Threading.ThreadAbortException
            ' Response.End()発生時にスローされる例外なので無視
        Catch ex As Exception
            ' The alert script is written into the response, so the page shows the error text in
            ' the browser instead of a PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            tmpConnect.Disconnect()     'DB切断
        End Try

    End Sub

    ''' <summary>
    ''' SQL文
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""

        Sql_Select_Set = "select "
        '--------------------------------------------------------------------------------------------------
        '明細
        '--------------------------------------------------------------------------------------------------
        Sql_Select_Set &= " tb1.NENDO as tb1_NENDO"                '年度
        Sql_Select_Set &= ",tb1.TCD as tb1_TCD"                    '都道府県CD
        Sql_Select_Set &= ",tb1.HCD as tb1_HCD"                    '保険者CD
        Sql_Select_Set &= ",tb1.J0011 as tb1_J0011"                'J0011
        Sql_Select_Set &= ",tb1.J0012 as tb1_J0012"                'J0012
        Sql_Select_Set &= ",tb1.J0013 as tb1_J0013"                'J0013
        Sql_Select_Set &= ",tb1.J0016 as tb1_J0016"                'J0016
        Sql_Select_Set &= ",tb1.J0021 as tb1_J0021"                'J0021
        Sql_Select_Set &= ",tb1.J0022 as tb1_J0022"                'J0022
        Sql_Select_Set &= ",tb1.J0023 as tb1_J0023"                'J0023
        Sql_Select_Set &= ",tb1.J0026 as tb1_J0026"                'J0026
        Sql_Select_Set &= ",tb1.J0032 as tb1_J0032"                'J0032
        Sql_Select_Set &= ",tb1.J0042 as tb1_J0042"                'J0042
        Sql_Select_Set &= ",tb1.J0051 as tb1_J0051"                'J0051
        Sql_Select_Set &= ",tb1.J0052 as tb1_J0052"                'J0052
        Sql_Select_Set &= ",tb1.J0053 as tb1_J0053"                'J0053
        Sql_Select_Set &= ",tb1.J0056 as tb1_J0056"                'J0056
        Sql_Select_Set &= ",tb1.J0061 as tb1_J0061"                'J0061
        Sql_Select_Set &= ",tb1.J0062 as tb1_J0062"                'J0062
        Sql_Select_Set &= ",tb1.J0063 as tb1_J0063"                'J0063
        Sql_Select_Set &= ",tb1.J0066 as tb1_J0066"                'J0066
        Sql_Select_Set &= ",tb1.J0071 as tb1_J0071"                'J0071
        Sql_Select_Set &= ",tb1.J0072 as tb1_J0072"                'J0072
        Sql_Select_Set &= ",tb1.J0073 as tb1_J0073"                'J0073
        Sql_Select_Set &= ",tb1.J0076 as tb1_J0076"                'J0076
        Sql_Select_Set &= ",tb1.J0081 as tb1_J0081"                'J0081
        Sql_Select_Set &= ",tb1.J0082 as tb1_J0082"                'J0082
        Sql_Select_Set &= ",tb1.J0083 as tb1_J0083"                'J0083
        Sql_Select_Set &= ",tb1.J0086 as tb1_J0086"                'J0086
        Sql_Select_Set &= ",tb1.J0091 as tb1_J0091"                'J0091
        Sql_Select_Set &= ",tb1.J0092 as tb1_J0092"                'J0092
        Sql_Select_Set &= ",tb1.J0093 as tb1_J0093"                'J0093
        Sql_Select_Set &= ",tb1.J0096 as tb1_J0096"                'J0096
        Sql_Select_Set &= ",tb1.J0101 as tb1_J0101"                'J0101
        Sql_Select_Set &= ",tb1.J0102 as tb1_J0102"                'J0102
        Sql_Select_Set &= ",tb1.J0103 as tb1_J0103"                'J0103
        Sql_Select_Set &= ",tb1.J0106 as tb1_J0106"                'J0106

        ' Correlated subquery that gives each detail row the name of its own insurer from the
        ' insurer master.
        Sql_Select_Set &= ",(select HNM from 保険者マスタ where " _
                                & " TCD=tb1.TCD " _
                                & " and " _
                                & " HCD=tb1.HCD) as HNAME"
        ' Era-style year label for gﾈﾝﾄﾞ, produced by cm.GetWareki with all spaces removed and
        ' embedded as a quoted literal, so every row carries the same value.
        Sql_Select_Set &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"

        ' Labels for the five years after gﾈﾝﾄﾞ (Wareki1 to Wareki5) and, below, the five years
        ' before it (Wareki01 to Wareki05). They let the report print year headings without date
        ' logic of its own.
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        '----------------------------
        'R1.9 年度切替対応 --------->
        '----------------------------
        Sql_Select_Set &= ", hm1.TNM as hm1_TNM"
        Sql_Select_Set &= ", hm1.HNM as hm1_HNM"
        Sql_Select_Set &= ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive and falls back to hcd otherwise, zero-padded to three
        ' digits ('FM' drops the leading sign space). For example, hcd 5 with oldhcd 0 gives
        ' '005'.
        Sql_Select_Set &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        Sql_Select_Set &= ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql_Select_Set &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        Sql_Select_Set &= ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set &= ", gm1.SDATE as gm1_SDATE"

        Sql_Select_Set &= ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set &= ", gm2.SDATE as gm2_SDATE"

        Sql_Select_Set &= ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set &= ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' Chooses a month two or three months before gﾈﾝｹﾞﾂ. Insurer number 0, 1 to 299, or 999
        ' steps back three months, and any other number steps back two. With gﾈﾝｹﾞﾂ = 2019-04-01,
        ' insurer 100 gives 2019-01-01 and insurer 350 gives 2019-02-01. IIf evaluates both
        ' DateAdd calls and returns Object, which is converted back to Date.
        stuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' stuki is concatenated with the default Date-to-string conversion, so its text follows
        ' the server's current culture.
        Sql_Select_Set &= ",'" & stuki & "' as stuki"

        '----------------------------
        'R1.9 年度切替対応 <----------
        '----------------------------

        '--------------------------------------------------------------------------------------------------
        'from
        '--------------------------------------------------------------------------------------------------
        Sql_Select_Set &= " from JISY062 as tb1"

        '----------------------------
        'R1.9 年度切替対応 --------->
        '----------------------------
        Sql_Select_Set &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        '----------------------------
        'R1.9 年度切替対応 <----------
        '----------------------------
        Sql_Select_Set &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GROUP BY collapses identical rows of 状況F, and only DIV 'J' rows are joined. If one
        ' key still has several distinct print-flag or check-time combinations, the tb1 row
        ' appears once for each.
        Sql_Select_Set &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' gm1, gm2 and gm3 pick the GENGO row whose SDATE..EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' stuki respectively, compared as yyyyMMdd strings. As left joins, they leave the era
        ' columns null when no range matches, without dropping the row.
        Sql_Select_Set &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ is a Date here, so it is compared in its default culture-dependent string form,
        ' unlike the yyyyMMdd text used in the joins.
        Sql_Select_Set &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Sql_Select_Set &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        '----------#7----------
        Sql_Select_Set &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and   " & gikbn1.ToString & " = 0)" _
                & " or (" _
                & " (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD" _
                & "  and" _
                & "  HCD = tb1.HCD)" _
                & "  =" _
                & " 1" _
                & "  and  " _
                & " " & gikbn1.ToString & "= 1))"

        '----------#7----------
        Sql_Select_Set &= "  and  tb1.HCD between 300 and 887 "
        Sql_Select_Set &= " and  tb1.DIV = 00"

        ' Rows reach the report sorted by insurer code.
        Sql_Select_Set &= " order by tb1.hcd"

        Sql_Select_Set &= ";"

    End Function

    ''' <summary>
    ''' メッセージボックス表示
    ''' </summary>
    ''' <param name="pMsg1">メッセージ(タイトル)</param>
    ''' <param name="pMsg2">メッセージ(本文)</param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strScript As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks so the messages
        ' cannot end the string literal early. The literal "\n" between them puts the title and
        ' body on separate lines of the alert.
        strScript = strScript + "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript = strScript + "<" & "/script>"

        ' The script goes straight to the output stream at the current point. From Page_Load that
        ' is ahead of the page's own rendered markup.
        Response.Write(strScript)

    End Sub

End Class
