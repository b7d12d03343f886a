' Renders a PDF report for the numbered insurers 1 to 299 of one prefecture and fiscal year, and
' adds each insurer's print flag and check date and time. Page_Load copies the session selection
' into fields and Sql_Select_Set turns them into a query. The first table of the result is then
' bound to a local RDLC report whose PDF bytes replace the page output. gikbn1 decides whether the
' report covers only the session insurer or every insurer marked SEL = 1 in the insurer master.
' Errors surface as a browser alert from JMsgBox.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Public Class J09006印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Filled from the session struct in Page_Load before the query is built; gikbn1 among them
    ''' chooses the insurer filter.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String

    ''' <summary>
    ''' Supplies GetWareki, which produces the era-year labels embedded in the query.
    ''' </summary>
    Dim cm As New ClsCommon

    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing session parameter sends the user to login, and the one-argument Redirect ends
        ' the response there.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        With pm

            guserid = .guserid                'ﾛｸﾞｲﾝID

            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ     '都道府県
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ       '保険者
            gﾈﾝｹﾞﾂ = .gﾈﾝｹﾞﾂ                    '年月
            gﾈﾝﾄﾞ = .gﾈﾝﾄﾞ                         '年度
            gdiv = .gdiv                           '年月種別
            gmenu = .gmenu                          'ﾒﾆｭｰNo

            gikbn1 = .gikbn1                        '再出力区分1
            gikbn2 = .gikbn2                        '再出力区分2
            gikbn3 = .gikbn3                        '再出力区分3

            gskbn1 = .gskbn1                        '出力対象区分1
            gskbn2 = .gskbn2                        '出力対象区分2
            gskbn3 = .gskbn3                        '出力対象区分3

        End With

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '以下にコードを記述し、ページを初期化します
        Dim strXMLFileSpec As String
        ' The physical application root ends with a separator, so the .rdlc name is appended to it
        ' directly.
        strXMLFileSpec = System.Web.HttpContext.Current.Server.MapPath(CType(Request.ApplicationPath + "/", String))

        Dim objOdbcDbIf As New OdbcDbIf

        Dim ds1 As New DataSet("DataSet1")
        Dim rds1 As New ReportDataSource

        Dim J09006印 As String

        J09006印 = Sql_Select_Set()

        Try
            objOdbcDbIf.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Only the first table of the returned DataSet feeds the report.
            ds1 = objOdbcDbIf.ExecuteSql3(J09006印, -1)

            '以下はレポートの描画
            'レポートを初期化する
            ReportViewer1.Reset()

            'ローカルレポート生成用の.rdlcファイルを読みこむ。
            ReportViewer1.LocalReport.ReportPath = strXMLFileSpec & "J09006印.rdlc"

            'DataTableをデータセット（レポートのデータセット名と一致する必要あり）に設定
            rds1.Name = "DataSet1"
            rds1.Value = ds1.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds1)

            '出力ファイル変数
            Dim ret() As Byte = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(ret)

            ' The ThreadAbortException raised by Response.End is caught by the empty handler
            ' below, so a completed PDF is not reported as a failure.
            Response.End()

            ds1.Dispose()
            rds1 = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Other exceptions are shown as an alert, and the connection is still closed in
            ' Finally.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            objOdbcDbIf.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the query for the stored table's values together with era labels for two years before
    ''' to one year after the fiscal year, names, check status and era rows. Rows are filtered to
    ''' the prefecture, the fiscal year and insurer codes 1 to 299, with gikbn1 selecting one
    ''' insurer or all flagged ones.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim retSQL As String = ""
        Dim stuki As Date

        retSQL = "select "
        retSQL += " tb1.J0132 as tb1_J0132"
        retSQL += ",tb1.J0111 as tb1_J0111"
        retSQL += ",tb1.NENDO as tb1_NENDO"
        retSQL += ",tb1.TCD as tb1_TCD"
        retSQL += ",tb1.HCD as tb1_HCD"
        retSQL += ",tb1.J0232 as tb1_J0232"
        retSQL += ",tb1.J0332 as tb1_J0332"
        retSQL += ",tb1.J0432 as tb1_J0432"
        retSQL += ",tb1.J0532 as tb1_J0532"
        retSQL += ",tb1.J0121 as tb1_J0121"
        retSQL += ",tb1.J0131 as tb1_J0131"
        retSQL += ",tb1.J0211 as tb1_J0211"
        retSQL += ",tb1.J0221 as tb1_J0221"
        retSQL += ",tb1.J0231 as tb1_J0231"
        retSQL += ",tb1.J0311 as tb1_J0311"
        retSQL += ",tb1.J0321 as tb1_J0321"
        retSQL += ",tb1.J0331 as tb1_J0331"
        retSQL += ",tb1.J0411 as tb1_J0411"
        retSQL += ",tb1.J0421 as tb1_J0421"
        retSQL += ",tb1.J0431 as tb1_J0431"
        retSQL += ",tb1.J0511 as tb1_J0511"
        retSQL += ",tb1.J0521 as tb1_J0521"
        retSQL += ",tb1.J0531 as tb1_J0531"
        retSQL += ",tb1.J0133 as tb1_J0133"
        retSQL += ",tb1.J0233 as tb1_J0233"
        retSQL += ",tb1.J0333 as tb1_J0333"
        retSQL += ",tb1.J0433 as tb1_J0433"
        retSQL += ",tb1.J0533 as tb1_J0533"

        ' Era labels are computed in VB and embedded as literals with spaces removed, for offsets
        ' -2, -1, 0 and +1 years from gﾈﾝﾄﾞ.
        retSQL += ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        retSQL += ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        retSQL += ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        retSQL += ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"

        retSQL += ", hm1.TNM as hm1_TNM"
        retSQL += ", hm1.HNM as hm1_HNM"
        retSQL += ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive and pads to three digits, so hcd 7 with no old code
        ' shows as 007.
        retSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' The print flag and check date come from the jm1 join, and the check time is formatted as
        ' HH24:MI:SS text.
        retSQL += ", jm1.印刷F as jm1_印刷F"
        retSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        retSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        retSQL += ", gm1.GENGO as gm1_GENGO"
        retSQL += ", gm1.SDATE as gm1_SDATE"
        retSQL += ", gm2.GENGO as gm2_GENGO"
        retSQL += ", gm2.SDATE as gm2_SDATE"
        retSQL += ", gm3.GENGO as gm3_GENGO"
        retSQL += ", gm3.SDATE as gm3_SDATE"

        ' And is evaluated before Or, so codes 1 to 299, 0 and 999 move back three months and
        ' others two; since this report's rows are limited to 1 to 299, a session insurer of 5
        ' with a June year-month gives March.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date is turned into text by default conversion, unlike the yyyyMMdd strings the
        ' GENGO joins compare against.
        retSQL += ",'" & stuki & "' as stuki"

        retSQL += " from JISY10B as tb1"
        retSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        retSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical 状況F rows. Only DIV 'J' rows match,
        ' and an insurer with several distinct status rows appears once per row.
        retSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 " +
                                "from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 " +
                                "on jm1.NENDO=tb1.NENDO " +
                                "and jm1.TCD=tb1.TCD " +
                                "and jm1.HCD=tb1.HCD " +
                                "and jm1.DIV='J'"
        ' Each alias takes the era row whose date range covers the fiscal year, the year-month or
        ' the shifted month, compared as yyyyMMdd text.
        retSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        retSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        retSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        retSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        retSQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With gikbn1 = 0 only the session insurer is kept, and with gikbn1 = 1 every insurer
        ' whose master SEL is 1 is kept. Any other gikbn1 value matches nothing.
        retSQL += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ("
        retSQL += " (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' Applied on top of the filter above, so a session insurer of 999 with gikbn1 = 0 yields
        ' no rows.
        retSQL += "  and  tb1.HCD between 001 and 299"
        retSQL += " order by tb1.hcd"
        retSQL += ";"

        Return retSQL

    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strScript As String
        strScript = "<script language=javascript>"
        ' Both texts are JavaScript-escaped so quotes in an exception message cannot end the alert
        ' string early.
        strScript = strScript & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript = strScript & "<" & "/script>"
        Response.Write(strScript)

    End Sub

End Class
