' Renders a PDF report for the insurer code 999 rows of one prefecture and fiscal year. Page_Load
' reads the selection an earlier page saved in session and copies it into fields. It then has
' Sql_Select_Set build a query from those fields, runs the query over ODBC, binds the first result
' table to a local RDLC report and streams the rendered bytes as the response. Sql_Select_Set must
' run after the fields are filled, because every filter and computed column comes from them.
' Failures reach the user as a browser alert through JMsgBox.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Public Class J09006公印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are copied from the session parameter struct on each load, and Sql_Select_Set
    ''' reads them instead of the session itself.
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
    ''' Used only for GetWareki, which turns a date into the era-year text placed in the Wareki
    ''' columns.
    ''' </summary>
    Dim cm As New ClsCommon

    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without a session parameter the user is sent to the login page. Redirect with a single
        ' argument ends the response, so the code below never runs against an empty struct.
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
            gdiv = .gdiv                            '年月種別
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
        ' Maps the application root, with a trailing slash, to its physical folder so the .rdlc
        ' file name can be appended directly.
        strXMLFileSpec = System.Web.HttpContext.Current.Server.MapPath(CType(Request.ApplicationPath + "/", String))

        Dim objOdbcDbIf As New OdbcDbIf

        Dim ds1 As New DataSet("DataSet1")
        Dim rds1 As New ReportDataSource

        Dim J09006 As String

        ' The query is built before connecting and depends only on the fields copied above.
        J09006 = Sql_Select_Set()

        Try
            objOdbcDbIf.Connect("kokuho", "kokuho", "kokuho", -1)

            ' ExecuteSql3 returns a DataSet, and only its first table is bound to the report
            ' below.
            ds1 = objOdbcDbIf.ExecuteSql3(J09006, -1)

            '以下はレポートの描画
            'レポートを初期化する
            ReportViewer1.Reset()

            'ローカルレポート生成用の.rdlcファイルを読みこむ。
            ReportViewer1.LocalReport.ReportPath = strXMLFileSpec & "J09006公印.rdlc"

            'DataTableをデータセット（レポートのデータセット名と一致する必要あり）に設定
            rds1.Name = "DataSet1"
            rds1.Value = ds1.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds1)

            '出力ファイル変数
            Dim ret() As Byte = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' The content type tells the browser to treat the written bytes as a PDF file.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(ret)

            ' Response.End stops the request by raising ThreadAbortException, and the first Catch
            ' swallows it so a normal finish is not shown as an error.
            Response.End()

            ds1.Dispose()
            rds1 = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other error becomes a browser alert naming the method and the exception message,
            ' while Finally still closes the connection.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            objOdbcDbIf.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the report query as one string from the stored table's values, era labels for five
    ''' fiscal years on either side of the selected one, insurer and prefecture names, era rows for
    ''' three dates and a shifted reference month. The rows are limited to the selected prefecture
    ''' and fiscal year with insurer code 999.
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

        ' Each era label is computed in VB, not in SQL, and embedded as a quoted literal with
        ' spaces removed. The offsets run from 0 to +5 years and then -1 to -5 years from gﾈﾝﾄﾞ.
        retSQL += ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        retSQL += ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        retSQL += ",'" + cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2"
        retSQL += ",'" + cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3"
        retSQL += ",'" + cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4"
        retSQL += ",'" + cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5"
        retSQL += ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        retSQL += ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        retSQL += ",'" + cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03"
        retSQL += ",'" + cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04"
        retSQL += ",'" + cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"

        retSQL += ", hm1.TNM as hm1_TNM"
        retSQL += ", hm1.HNM as hm1_HNM"
        retSQL += ", tm1.TNM as tm1_TNM"
        ' Shows the older insurer code when one is set and otherwise the current one, zero-padded
        ' to three digits: oldhcd 12 gives 012, and oldhcd 0 with hcd 7 gives 007.
        retSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        retSQL += ", gm1.GENGO as gm1_GENGO"
        retSQL += ", gm1.SDATE as gm1_SDATE"
        retSQL += ", gm2.GENGO as gm2_GENGO"
        retSQL += ", gm2.SDATE as gm2_SDATE"
        retSQL += ", gm3.GENGO as gm3_GENGO"
        retSQL += ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the three-month shift applies to insurer codes 1 to 299, 0
        ' and 999, and the two-month shift applies to all others. A June year-month therefore
        ' becomes March or April. The test uses the session insurer code, not the fixed 999 in the
        ' filter.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Concatenating the Date uses the default string conversion, not the yyyyMMdd pattern used
        ' in the GENGO joins.
        retSQL += ",'" & stuki & "' as stuki"

        retSQL += " from JISY10B公 as tb1"
        retSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        retSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Each GENGO join picks the era row whose SDATE to EDATE range contains a date, compared
        ' as yyyyMMdd text: gm1 for the fiscal year, gm2 for the year-month and gm3 for the
        ' shifted month.
        retSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        retSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        retSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        retSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        retSQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The insurer filter is fixed at 999 whatever insurer the session holds.
        retSQL += " and  tb1.HCD = " & 999
        retSQL += " ORDER BY tb1.hcd "
        retSQL += ";"

        Return retSQL

    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strScript As String
        strScript = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters so both messages fit inside
        ' the single-quoted alert literal, and the \n becomes a line break inside the alert.
        strScript = strScript & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript = strScript & "<" & "/script>"
        Response.Write(strScript)

    End Sub

End Class
