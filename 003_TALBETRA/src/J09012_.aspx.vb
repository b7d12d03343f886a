' Renders a report to PDF and writes it straight into the HTTP response when the page loads.
' Page_Load copies the session's Param_Struct into page fields, then Sql_Select_Set uses those
' fields to build one SELECT over JISY101 with master, status and GENGO joins. The result table is
' bound as DataSet1 to the J09012印.rdlc local report. The fields must be set before Sql_Select_Set
' runs, because the query text embeds them. On failure, JMsgBox writes an alert script into the
' response instead of a PDF.
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc
Imports System.Web
Imports System.Threading

Public Class J09012印
    Inherits System.Web.UI.Page

    Dim guserid As String                       ' ユーザーＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                   ' 保険者コード
    Dim gﾈﾝｹﾞﾂ As Date                          ' 制御年月
    Dim gﾈﾝﾄﾞ As Date                           ' 施策年度
    Dim gdiv As Integer                         ' 画面区分
    Dim gmenu As String                         ' メニューフォーム
    Dim gikbn1 As Integer                       ' 0:一般  1:市町
    Dim gikbn2 As Integer                       ' 0:一般  1:市町
    Dim gikbn3 As Integer                       ' 0:一般  1:市町
    Dim gskbn1 As String                        ' 0:一般  1:市町
    Dim gskbn2 As String                        ' 0:一般  1:市町
    Dim gskbn3 As String                        ' 0:一般  1:市町
    Dim gchkkey As String
    ''' <summary>
    ''' Nine slots, indices 0–8.
    ''' </summary>
    Dim gupdchk(8) As String

    ' 共通クラス
    Dim cm As New ClsCommon                     ' 共通処理クラスのインスタンス作成
    ''' <summary>
    ''' Page_Load replaces this with the session copy, so this New instance serves only until then.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct        ' 共通領域

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '----------------------------------------------------------------------
        ' セッション情報判定
        '----------------------------------------------------------------------
        If Session.Item("Param") Is Nothing Then
            ' Response.Redirect ends the request, so a missing session never reaches the field
            ' copies below.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            Me.pm = CType(Session.Item("Param"), ClsCommon.Param_Struct)
        End If

        '----------------------------------------------------------------------
        ' 起動引数設定
        '----------------------------------------------------------------------
        guserid = pm.guserid                ' ユーザーＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ          ' 都道府県コード
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ              ' 保険者コード
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                  ' 制御年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                    ' 施策年度
        gdiv = pm.gdiv                      ' 画面区分
        gmenu = pm.gmenu                    ' メニューフォーム
        '2017/09/12
        gikbn1 = pm.gikbn1                   ' 国保/後期区分
                                             '市町区分
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' The key joins the four-digit year of gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ as yyyyMM, TCD in two digits, HCD in
        ' three digits and gdiv in two digits, 17 characters in all. For example, TCD 7, HCD 45
        ' and gdiv 1 end the key with 0704501.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        Dim LocalPath As String
        ' The physical path of the application root; the .rdlc file is resolved under it.
        LocalPath = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim odb As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource
        Dim strSql As String

        strSql = Sql_Select_Set()
        Try
            odb.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only table 0 of the returned DataSet is bound to the report.
            ds = odb.ExecuteSql3(strSql, -1)
            'レポートの初期化
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = LocalPath & "J09012印.rdlc"

            'ReportDataSourceへデータセット名とデータソース設定
            rds.Name = "DataSet1"
            ' The name DataSet1 must match the dataset name declared in the .rdlc, or the report
            ' finds no data.
            rds.Value = ds.Tables(0)
            'データとレポートのバインド
            ReportViewer1.LocalReport.DataSources.Add(rds)

            '***************  PDFの生成をします
            Dim bytesPdf As Byte() = ReportViewer1.LocalReport.Render("PDF")
            'ブラウザーへ出力
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytesPdf)
            ' Response.End ends the request by raising ThreadAbortException. The first Catch
            ' absorbs it, and Finally still disconnects.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch threx As ThreadAbortException
            'Do Nothing
            'Response.End()で例外となる
            'キャッチしてスルーしないと動きがおかしい
        Catch ex As Exception
            ' Any other failure, including a SQL error or a render error, becomes an alert.
            JMsgBox("Page_Load", ex.Message)
        Finally
            odb.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds a single SELECT whose literal values all come from the page fields. Date and code
    ''' values are spliced in as text, so the statement is complete without parameters.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSelect As String = ""
        strSelect = "select "
        strSelect &= " tb1.NENDO as tb1_NENDO"
        strSelect &= ",tb1.TCD as tb1_TCD"
        strSelect &= ",tb1.HCD as tb1_HCD"
        strSelect &= ",tb1.J0332 as tb1_J0332"
        strSelect &= ",tb1.J0532 as tb1_J0532"
        strSelect &= ",tb1.J0311 as tb1_J0311"
        strSelect &= ",tb1.J0321 as tb1_J0321"
        strSelect &= ",tb1.J0331 as tb1_J0331"
        strSelect &= ",tb1.J0511 as tb1_J0511"
        strSelect &= ",tb1.J0521 as tb1_J0521"
        strSelect &= ",tb1.J0531 as tb1_J0531"
        strSelect &= ",tb1.J0051 as tb1_J0051"
        strSelect &= ",tb1.J0061 as tb1_J0061"
        strSelect &= ",tb1.J0071 as tb1_J0071"
        strSelect &= ",tb1.J0333 as tb1_J0333"
        strSelect &= ",tb1.J0533 as tb1_J0533"
        strSelect &= ",tb1.J0211 as tb1_J0211"
        strSelect &= ",tb1.J0221 as tb1_J0221"
        strSelect &= ",tb1.J0231 as tb1_J0231"
        strSelect &= ",tb1.J0232 as tb1_J0232"
        strSelect &= ",tb1.J0233 as tb1_J0233"

        ' HNAME repeats the insurer name from 保険者マスタ by subquery. The hm1 join below exposes the
        ' same HNM as hm1_HNM.
        strSelect &= ",(select HNM from 保険者マスタ where " &
                    " TCD=tb1.TCD " &
                        " and  HCD=tb1.HCD) as HNAME"
        ' Eleven literal columns hold cm.GetWareki output with spaces removed, for gﾈﾝﾄﾞ and for
        ' gﾈﾝﾄﾞ shifted by +1 to +5 years (Wareki1–5) and by −1 to −5 years (Wareki01–05).
        strSelect &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSelect &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSelect &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSelect &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSelect &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSelect &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSelect &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSelect &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSelect &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSelect &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSelect &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strSelect &= ", hm1.TNM as hm1_TNM"
        strSelect &= ", hm1.HNM as hm1_HNM"
        strSelect &= ", tm1.TNM as tm1_TNM"
        ' Prints the old code when it is positive, otherwise the current code, zero-padded to
        ' three digits. For example, oldhcd 0 and hcd 45 give 045.
        strSelect &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSelect &= ", jm1.印刷F as jm1_印刷F"
        strSelect &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSelect &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strSelect &= ", gm1.GENGO as gm1_GENGO"
        strSelect &= ", gm1.SDATE as gm1_SDATE"

        strSelect &= ", gm2.GENGO as gm2_GENGO"
        strSelect &= ", gm2.SDATE as gm2_SDATE"

        strSelect &= ", gm3.GENGO as gm3_GENGO"
        strSelect &= ", gm3.SDATE as gm3_SDATE"

        '国保の場合【対象年月の3カ月前のデータが必要】
        Dim dtmstuki As Date
        ' Codes 0, 1–299 and 999 take three months before gﾈﾝｹﾞﾂ, and every other code takes two
        ' months before. For example, a June gﾈﾝｹﾞﾂ gives March for the first group and April for
        ' the others.
        dtmstuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))        '後期の場合【対象年月の2カ月前のデータが必要】
        ' dtmstuki is embedded as quoted text through the default Date-to-String conversion.
        strSelect &= ",'" & dtmstuki & "' as stuki"

        strSelect &= " from JISY101 as tb1"


        strSelect &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSelect &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' GROUP BY reduces 状況F to distinct combinations, and only rows with DIV 'J' are joined.
        strSelect &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        '令和対応 2019/04/01-------------------
        strSelect &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Each GENGO join, gm1 above and gm2 and gm3 here, picks the row whose SDATE–EDATE span
        ' contains, as yyyyMMdd text, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ or dtmstuki respectively.
        strSelect &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSelect &= " left join GENGO as gm3 on gm3.SDATE <= '" & dtmstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtmstuki.ToString("yyyyMMdd") & "'"
        '----------------------------------------------------

        strSelect &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                            "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                            "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                            "  and   " & gikbn1.ToString & " = 0)" & _
                                " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" & _
                                "  and   " & gikbn1.ToString & "= 1))" & _
                            "  and  tb1.HCD between 300 and 887" & _
                            "  and  tb1.DIV = 01"
        ' The WHERE above selects by gikbn1. A value of 0 keeps only the signed-in insurer code, 1
        ' keeps every insurer whose 保険者マスタ.SEL is 1, and any other value matches nothing. In every
        ' case HCD stays within 300–887 and DIV is 01.
        strSelect &= " order by tb1.hcd"
        strSelect &= ";"

        Sql_Select_Set = strSelect
    End Function

    ''' <summary>
    ''' Writes the script straight into the response output rather than registering it. Both parts
    ''' pass through JavaScriptStringEncode, so quotes or line breaks in exception text stay inside
    ''' the string literal, and \n separates them in the alert.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        Dim msg As String = "<script language=javascript>"
        msg &= "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        msg &= "</script>"

        Response.Write(msg)

    End Sub

End Class
