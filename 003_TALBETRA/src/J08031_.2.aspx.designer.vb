Option Strict On
Option Explicit On

Partial Public Class J08031画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label76 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0021 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J0021 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0022 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J0022 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0023 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J0023 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0025 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J0025 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0026 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J0026 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0027 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J0027 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0028 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J0028 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0029 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0029 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0031MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0031MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0032MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0032MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0033MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0033MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0037MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0037MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label89 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label89 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label90 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label90 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label91 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label91 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label92 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label92 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label93 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label93 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label94 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label94 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label95 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label95 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label96 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label96 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label97 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label97 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label98 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label98 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label99 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label99 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label100 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label100 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label101 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label101 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label102 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label102 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label103 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label103 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label104 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label104 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label105 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label105 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0031 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0031 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0032 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0032 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0033 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0033 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0035 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0035 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0036 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0036 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0037 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0037 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0038 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0038 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0039 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0039 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0041MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0041MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0042MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0042MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0043MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0043MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0045MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0045MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0046MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0046MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0047MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0047MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0048MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0048MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0049MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0049MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label122 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label122 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label123 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label123 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label124 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label124 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label125 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label125 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label126 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label126 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label127 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label127 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label128 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label128 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label129 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label129 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label130 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label130 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label131 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label131 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label132 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label132 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label133 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label133 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label134 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label134 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label135 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label135 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label136 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label136 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label137 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label137 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label138 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label138 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0041 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0041 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0042 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0042 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0043 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0043 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0045 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0045 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0046 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0046 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0047 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0047 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0048 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0048 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0049 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0049 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0051MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0051MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0052MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0052MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0053MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0053MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0057MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0057MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label151 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label151 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label152 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label152 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label153 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生欄位。
    '''修改該欄位，請將該宣告從設計工具檔搬到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label153 As Global.System.Web.UI.WebControls.Label
End Class
