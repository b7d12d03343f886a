' Renders the prefecture's reporting progress for the year as a PDF written straight into the
' response. Page_Load takes the year and TCD from Param and runs one query over 状況F rows with DIV
' 'J' and HCD 1–887. The inner join to 報告マスタ leaves out any status row without a matching 報告マスタ
' row. The table is then bound to the report as DataSet1 and rendered.
Imports Microsoft.Reporting.WebForms

''' <summary>
''' 進行状況確認（JMENU1/2/3 の窓）：県の保険者（HCD 1–887）の実績報告の状況F（DIV 'J'）を年度で、報告マスタ（J_ADD, J_FPD）と
''' 保険者マスタの名前とともに PDF にする（ZALVANEX 進行状況G2 の実績報告版。件子 = 報告済の集計保険者、件母 = 集計保険者）。
''' </summary>
Public Class 進行状況J
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' Redirect ends the request, so the CType below runs only when Param is present.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        End If
        Dim pm As ClsCommon.Param_Struct = CType(Session("Param"), ClsCommon.Param_Struct)

        Dim db As New OdbcDbIf
        Dim dt As DataTable
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' hm1_hcd shows oldhcd when it is positive and hcd otherwise, padded by 'FM000' (7
            ' becomes "007"). 件子 and 件母 depend only on NENDO and TCD, so every row carries the
            ' same pair. The year is passed as invariant yyyy/MM/dd text.
            dt = db.ExecuteParam("select tb1.NENDO as tb1_NENDO, tb1.TCD as tb1_TCD, tb1.HCD as tb1_HCD" &
                ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" &
                ", hm1.HNM as hm1_HNM, tm1.TNM as tm1_TNM" &
                ", tb1.ﾁｪｯｸF as tb1_ﾁｪｯｸF, tb1.印刷F as tb1_印刷F, tb1.ﾌﾛｯﾋﾟｨF as tb1_ﾌﾛｯﾋﾟｨF, tb1.完了F as tb1_完了F" &
                ", tb1.ﾁｪｯｸ日付 as tb1_ﾁｪｯｸ日付, to_char(tb1.ﾁｪｯｸ時間,'HH24:MI:SS') as tb1_ﾁｪｯｸ時間" &
                ", tb1.印刷日付 as tb1_印刷日付, to_char(tb1.印刷時間,'HH24:MI:SS') as tb1_印刷時間, tb1.報告日付 as tb1_報告日付" &
                ", tb2.J_ADD as tb2_J_ADD, tb2.J_FPD as tb2_J_FPD" &
                ", (Select Count(*) From 状況F As jo Join 報告マスタ As ho On jo.TCD = ho.TCD And jo.HCD = ho.HCD" &
                " Where jo.NENDO = tb1.NENDO And jo.TCD = tb1.TCD And jo.HCD Between 1 And 887 And jo.DIV = 'J' And jo.完了F = 1 And ho.J_ADD = 1) as 件子" &
                ", (Select Count(*) From 報告マスタ Where TCD = tb1.TCD And HCD Between 1 And 887 And J_ADD = 1) as 件母" &
                " from 状況F as tb1" &
                " inner join 報告マスタ as tb2 on tb1.TCD = tb2.TCD and tb1.HCD = tb2.HCD" &
                " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and hm1.HCD = tb1.HCD" &
                " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD" &
                " where tb1.NENDO = ? and tb1.TCD = ? and tb1.HCD Between 1 and 887 and tb1.DIV = 'J'" &
                " order by tb1.HCD", pm.gﾈﾝﾄﾞ.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture), pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            db.Disconnect()
        Finally
            db.Dispose()
        End Try

        'レポートフォームとデータソースを指定して PDF 出力
        ReportViewer1.Reset()
        ReportViewer1.LocalReport.ReportPath = Server.MapPath("進行状況J.rdlc")
        ' The name "DataSet1" must match the data set the report layout expects.
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", dt))
        Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        Response.ContentType = "Application/pdf"
        Response.BinaryWrite(bytes)
        ' Response.End stops the page, so no page HTML is added after the PDF bytes.
        Response.End()
    End Sub

End Class
