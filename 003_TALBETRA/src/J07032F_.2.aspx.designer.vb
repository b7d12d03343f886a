Option Strict On
Option Explicit On


Partial Public Class J07032F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label77 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label77 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label78 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label78 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label79 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label79 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label80 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label80 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label81 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label81 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label82 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label82 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label83 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label83 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label84 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label85 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label86 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label86 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label87 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label87 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label88 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label88 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label89 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label89 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label90 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label90 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label91 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label91 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000101 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J000101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001001 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001101 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001201 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001301 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001301 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001401 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001401 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001501 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001601 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001601 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001701 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001701 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001801 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001801 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001901 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001901 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1010MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J1010MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1021MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J1021MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label106 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label106 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label107 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label107 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label108 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label108 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label109 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label109 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label110 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label110 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label111 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label111 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label112 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label112 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label113 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label113 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label114 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label114 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label115 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label115 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000102 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J000102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001002 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001002 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001102 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001202 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001302 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001302 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001402 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001402 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001502 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001602 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001602 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001702 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001702 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001802 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001802 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001902 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001902 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1020MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J1020MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1031MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J1031MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label130 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label130 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label131 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label131 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label132 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label132 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label133 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label133 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label134 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label134 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label135 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label135 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label136 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label136 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label137 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label137 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label138 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label138 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label139 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label139 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000103 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J000103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001003 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001003 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001103 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001203 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001303 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001303 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001403 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001403 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001503 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001603 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001603 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001703 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001703 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001803 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001803 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001903 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001903 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1030MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J1030MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1041MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents J1041MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label154 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label154 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label155 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label155 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label156 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label156 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label157 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔移到程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label157 As Global.System.Web.UI.WebControls.Label

End Class
