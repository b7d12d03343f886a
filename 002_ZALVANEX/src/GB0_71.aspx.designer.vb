Option Strict On
Option Explicit On


Partial Public Class GB0印71

    '''<summary>
    '''form1 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計器檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ScriptManager1 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計器檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''ReportViewer1 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計器檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer

    '''<summary>
    '''ObjectDataSource1 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計器檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource
End Class
