' Renders a PDF report from one query and sends it as the response. Page_Load first restores its
' fields from the session's Param struct, or sends the user to the login page if there is none. It
' then calls Sql_Select_Set, which builds the SELECT from those fields, so that call must come
' after the fields are copied. The first result table feeds J09004公印.rdlc. The query reads JISY10公
' rows for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ with HCD fixed at 999, and adds master columns, era columns
' and era labels for five years on either side.
Imports System
Imports System.Data
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Microsoft.Reporting.WebForms

Public Class J09004公印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page fields do not survive between requests, so Page_Load reloads them from the session each
    ''' time before Sql_Select_Set reads them.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1, gikbn2, gikbn3 As Integer
    Dim gskbn1, gskbn2, gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Used only for GetWareki when the era label columns are built.
    ''' </summary>
    Dim cm As New ClsCommon

    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'パラメータ復元
        If Session("Param") Is Nothing Then
            ' Redirect with its default endResponse ends the request at once, so nothing below
            ' runs when the session has no Param.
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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'ASPX ファイルへの絶対パスを取得する
        Dim strSrvPath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        'データベースコネクト
        Dim Db As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim strSQL As String

        'SQL生成
        strSQL = Sql_Select_Set()

        Try
            Db.Connect("kokuho", "kokuho", "kokuho", -1)
            ds = Db.ExecuteSql3(strSQL, -1)


            'ReportViewer にローカル レポートを設定する
            ReportViewer1.Reset()
            ' The path is resolved from the application root, so the rdlc file must sit there.
            ReportViewer1.LocalReport.ReportPath = strSrvPath + "J09004公印.rdlc"

            ' The name must match the dataset name used inside the rdlc, or rendering fails.
            rds.Name = "DataSet1"
            ' Only the first table is bound; any further result tables are ignored.
            rds.Value = ds.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(rds)    '追加

            'ここでPDFレンダリング
            Dim RptDef As Byte() = ReportViewer1.LocalReport.Render(
                "PDF", Nothing, Nothing,
                Nothing, Nothing, Nothing, Nothing)

            ' PDFとしてレスポンスに設定
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(RptDef)
            ' Response.End throws ThreadAbortException, which the empty handler below swallows;
            ' Finally still runs.
            Response.End()

            ds.Dispose()
            rds = Nothing
        Catch ex As Threading.ThreadAbortException
            ''Response.End()の例外は無視して次に進むようにします
        Catch ex As Exception
            ' Any other failure, such as a query error, is reported as a browser alert instead of
            ' a PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            Db.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the whole statement by concatenation, with every parameter embedded as a literal; it
    ''' depends on the fields set in Page_Load.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim S As String = ""

        S = "select "
        S += " tb1.NENDO as tb1_NENDO"
        S += ",tb1.TCD as tb1_TCD"
        S += ",tb1.HCD as tb1_HCD"
        S += ",tb1.J0232 as tb1_J0232"
        S += ",tb1.J0332 as tb1_J0332"
        S += ",tb1.J0532 as tb1_J0532"
        S += ",tb1.J0211 as tb1_J0211"
        S += ",tb1.J0221 as tb1_J0221"
        S += ",tb1.J0231 as tb1_J0231"
        S += ",tb1.J0311 as tb1_J0311"
        S += ",tb1.J0321 as tb1_J0321"
        S += ",tb1.J0331 as tb1_J0331"
        S += ",tb1.J0511 as tb1_J0511"
        S += ",tb1.J0521 as tb1_J0521"
        S += ",tb1.J0531 as tb1_J0531"
        S += ",tb1.J0233 as tb1_J0233"
        S += ",tb1.J0333 as tb1_J0333"
        S += ",tb1.J0533 as tb1_J0533"

        '和暦
        S += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki is gﾈﾝﾄﾞ itself, and Wareki1 to Wareki5 add one to five years; each label is
        ' computed once in .NET with spaces removed and repeated on every row.
        S += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        S += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        S += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        S += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        S += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' Wareki01 to Wareki05 go back one to five years from gﾈﾝﾄﾞ.
        S += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        S += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        S += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        S += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        S += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        S += ", hm1.TNM as hm1_TNM"
        S += ", hm1.HNM as hm1_HNM"
        S += ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive and pads it to three digits, so 7 becomes "007".
        S += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        S += ", gm1.GENGO as gm1_GENGO"
        S += ", gm1.SDATE as gm1_SDATE"
        S += ", gm2.GENGO as gm2_GENGO"
        S += ", gm2.SDATE as gm2_SDATE"
        S += ", gm3.GENGO as gm3_GENGO"
        S += ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' And binds tighter than Or, so the three-month offset applies to 1–299, 0 or 999; for
        ' example, a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 150 with a gﾈﾝｹﾞﾂ in month 6 gives month 3, while 300 gives
        ' month 4.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                      DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date goes into the SQL in its default culture string form, unlike the yyyyMMdd form
        ' used in the joins below.
        S += ",'" & stuki & "' as stuki"


        S += " from JISY10公 as tb1"

        S += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        S += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GENGO joins have no link to tb1, so every row gets the same era columns; yyyyMMdd
        ' strings compare in date order, and no matching range leaves them null.
        S += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        S += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        S += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        S += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        S += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The HCD is fixed here, so gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1 do not filter rows; gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ only
        ' shifts stuki.
        S += " and  tb1.HCD = 999 "
        S += " and  tb1.DIV = 03"

        S += " ORDER BY tb1.hcd "

        S += ";"

        Return S

    End Function
    ''' <summary>
    ''' JavaScriptStringEncode escapes quotes so the messages cannot end the literal, and the \n
    ''' text becomes a line break inside the alert.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        'スクリプト文の初期化
        Dim s As String = "<script language=javascript>"
        s = s & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        s = s & "</script>"
        Response.Write(s)
    End Sub


End Class
