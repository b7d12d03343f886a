Option Strict On
Option Explicit On


Partial Public Class J06003画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J104506 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label79 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label79 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label80 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label80 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label81 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label81 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label82 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label82 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J104007 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104007 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104107 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104407 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104407 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104507 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104507 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label87 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label87 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label88 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label88 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label89 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label89 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label90 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label90 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label91 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label91 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J104008 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104008 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104108 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104408 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104408 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104508 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label96 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label96 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label97 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label97 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label98 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label98 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label99 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label99 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J104009 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104009 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104109 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104409 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104409 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104509 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label104 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label104 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label105 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label105 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label106 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label106 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label107 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label107 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J104010 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104010 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104110 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104410 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104410 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104510 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104510 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label112 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label112 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label113 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label113 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label114 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label114 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label115 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label115 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J104011 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104111 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104411 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104411 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104511 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104511 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label120 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label120 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label121 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label121 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label122 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label122 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label123 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label123 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J104012 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104112 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104412 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104412 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104512 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104512 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label133 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label133 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label134 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label134 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label135 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label135 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label136 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label136 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J104013 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104113 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104413 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104413 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104513 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104513 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label147 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label147 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label148 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label148 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label149 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label149 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label150 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label150 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J104014 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104014 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104114 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104414 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104414 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104514 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104514 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label155 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label155 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label156 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label156 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label157 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label157 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label158 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label158 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J104015 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104015 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104115 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104415 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104415 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104515 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents J104515 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label163 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label163 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label164 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label164 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label165 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label165 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label166 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置已移到設計工具檔。
    '''</remarks>
    Protected WithEvents Label166 As Global.System.Web.UI.WebControls.Label

End Class
