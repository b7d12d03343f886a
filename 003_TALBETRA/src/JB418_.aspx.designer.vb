Option Strict On
Option Explicit On

Partial Public Class JB418印

    '''<summary>
    '''form1 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生。
    '''修改它會將變更內容移至 designer.vb 檔案中。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ScriptManager1 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生。
    '''修改它會將變更內容移至 designer.vb 檔案中。
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''ReportViewer1 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生。
    '''修改它會將變更內容移至 designer.vb 檔案中。
    '''</remarks>
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer

    '''<summary>
    '''ObjectDataSource1 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生。
    '''修改它會將變更內容移至 designer.vb 檔案中。
    '''</remarks>
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource
End Class
