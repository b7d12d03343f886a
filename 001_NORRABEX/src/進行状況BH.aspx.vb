' Renders a PDF progress report of 状況F rows for the logged-in prefecture and fiscal year, and
' writes it as the whole response. Page_Load reads the session parameters, runs the query from
' Sql_Select_Set with gDIV, year and prefecture bound in that order, binds the DataTable to the
' local report named by gReport, and streams the rendered bytes. gDIV and gReport are instance
' fields, so a subclass can change the division and report file in its constructor before Load
' runs.
Imports Microsoft.Reporting.WebForms

''' <summary>
''' 進行状況確認（B2MENU21）：県の組合（HCD 300～887）ごとの 別添２（変更申請）の処理状況（状況F、DIV 'K'）を
''' 年度について PDF で出す。実績報告（B2MENU71）は 進行状況BJ が区分を変えて出す。
''' </summary>
Public Class 進行状況BH
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer

    ''' <summary>状況F の区分（変更申請 K、実績報告 S）と帳票の名前</summary>
    Protected gDIV As String = "K"
    Protected gReport As String = "進行状況BH"
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        Dim mdb As New OdbcDbIf
        Dim rptDs As New ReportDataSource()
        Try
            mdb.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The three values bind, in order, to the DIV, NENDO and TCD placeholders in the
            ' query's Where clause.
            Dim dt As DataTable = mdb.ExecuteParam(Sql_Select_Set(), gDIV, pm.gﾈﾝﾄﾞ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

            ReportViewer1.Reset()
            ' The .rdlc file is looked up in the application root under the name held in gReport,
            ' e.g. 進行状況BH.rdlc.
            ReportViewer1.LocalReport.ReportPath = MapPath(Request.ApplicationPath & "/") & gReport & ".rdlc"
            ' This name must match the dataset name the report definition expects, or the report
            ' has no data to bind.
            rptDs.Name = "DataSet1"
            rptDs.Value = dt
            ReportViewer1.LocalReport.DataSources.Add(rptDs)
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End aborts the thread. The empty ThreadAbortException catch below swallows
            ' that, so a normal finish does not reach the alert branch.
            Response.End()
        Catch exThred As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' The message is escaped for a JavaScript string, so quotes or line breaks in it do
            ' not break the alert script.
            Response.Write("<script type='text/javascript'>alert('Page_Load\n" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');</script>")
        Finally
            ' Finally also runs during the thread abort from Response.End, so the connection is
            ' closed on success as well as on error.
            mdb.Disconnect()
        End Try
    End Sub

    ''' <summary>組合ごとの状況F の行（区分、年度、県がパラメタ）、保険者名と県名をつけて保険者番号の順に</summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = "select "
        ' FM000 pads the insurer number to three digits with no leading blank: HCD 5 becomes
        ' "005".
        strSQL &= " to_char(tb1.HCD,'FM000') as tb1_HCD"
        strSQL &= ",hm1.HNM as hm1_HNM"
        strSQL &= ",tb1.前処理F as tb1_前処理F"
        strSQL &= ",tb1.画面F as tb1_画面F"
        strSQL &= ",tb1.更新F as tb1_更新F"
        strSQL &= ",tb1.集計F as tb1_集計F"
        strSQL &= ",tb1.ﾁｪｯｸF as tb1_ﾁｪｯｸF"
        strSQL &= ",tb1.ﾁｪｯｸ日付 as tb1_ﾁｪｯｸ日付"
        strSQL &= ",to_char(tb1.ﾁｪｯｸ時間,'HH24:MI:SS') as tb1_ﾁｪｯｸ時間"
        strSQL &= ",tb1.印刷F as tb1_印刷F"
        strSQL &= ",tb1.印刷日付 as tb1_印刷日付"
        strSQL &= ",to_char(tb1.印刷時間,'HH24:MI:SS') as tb1_印刷時間"
        strSQL &= ",tb1.完了F as tb1_完了F"
        strSQL &= ",tm1.TNM as tm1_TNM"
        strSQL &= " from 状況F as tb1"
        ' Left joins keep a status row even when no master row matches; the insurer or prefecture
        ' name is then null in the report.
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " where tb1.DIV = ? and tb1.NENDO = ? and tb1.TCD = ? and tb1.HCD between 300 and 887"
        strSQL &= " order by tb1.HCD"
        Return strSQL
    End Function

End Class
