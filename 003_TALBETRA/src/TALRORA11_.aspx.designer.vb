Partial Public Class TALRORA11印

    '''<summary>
    '''form1 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改: 移動宣告欄位從 Designer 檔案至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ScriptManager1 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改: 移動宣告欄位從 Designer 檔案至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''ReportViewer1 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改: 移動宣告欄位從 Designer 檔案至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer

    '''<summary>
    '''ObjectDataSource1 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改: 移動宣告欄位從 Designer 檔案至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource
End Class
