Option Strict On
Option Explicit On


Partial Public Class J070321画
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label154 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label154 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label155 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label155 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label156 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label156 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label157 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label157 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label158 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label158 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label159 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label159 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label160 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label160 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label161 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label161 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label162 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label162 As System.Web.UI.WebControls.Label

    '''<summary>
    '''J0051 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0051 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0052 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0052 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0053 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0053 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0055 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0055 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0056 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0056 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0057 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0057 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0058 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0058 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0059 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0059 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label171 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label171 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label172 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label172 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label173 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label173 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label174 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label174 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label175 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label175 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label176 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label176 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label177 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label177 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label178 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label178 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label179 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label179 As System.Web.UI.WebControls.Label

    '''<summary>
    '''J0061 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0061 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0062 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0062 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0063 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0063 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label183 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label183 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label184 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label184 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label185 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label185 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label186 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label186 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label187 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label187 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label188 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label188 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label189 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label189 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label190 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label190 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label191 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label191 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label192 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label192 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label193 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label193 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label194 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label194 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label195 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label195 As System.Web.UI.WebControls.Label

    '''<summary>
    '''J0071MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0071MK As System.Web.UI.WebControls.Label

    '''<summary>
    '''J0073MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0073MK As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label198 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label198 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label199 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label199 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label200 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label200 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label201 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label201 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label202 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label202 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label203 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label203 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label204 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label204 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label205 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label205 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label206 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label206 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label207 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label207 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label208 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label208 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label209 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label209 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label210 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label210 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label211 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label211 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label212 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label212 As System.Web.UI.WebControls.Label

    '''<summary>
    '''J0071 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0071 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0072 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0072 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0073 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0073 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0075 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0075 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0076 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0076 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0078 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0078 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0079 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0079 As System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0081MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0081MK As System.Web.UI.WebControls.Label

    '''<summary>
    '''J0082MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0082MK As System.Web.UI.WebControls.Label

    '''<summary>
    '''J0083MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0083MK As System.Web.UI.WebControls.Label

    '''<summary>
    '''J0085MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0085MK As System.Web.UI.WebControls.Label

    '''<summary>
    '''J0086MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0086MK As System.Web.UI.WebControls.Label

    '''<summary>
    '''J0088MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0088MK As System.Web.UI.WebControls.Label

    '''<summary>
    '''J0089MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents J0089MK As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label227 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label227 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label228 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label228 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label229 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label229 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label230 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label230 As System.Web.UI.WebControls.Label

    '''<summary>
    '''Label231 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改可移動到設計工具檔案的宣告。
    '''</remarks>
    Protected WithEvents Label231 As System.Web.UI.WebControls.Label

End Class
