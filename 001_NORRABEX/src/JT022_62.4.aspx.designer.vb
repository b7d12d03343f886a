Option Strict On
Option Explicit On


Partial Public Class JT022画62
    Inherits System.Web.UI.Page
    
    '''<summary>
    '''Label155 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label155 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label156 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label156 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label157 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label157 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label158 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label158 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label159 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label159 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label160 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label160 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label161 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label161 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label162 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label162 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label163 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label163 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label164 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label164 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label165 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label165 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J724 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J724 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J725 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J725 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J726 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J726 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J727 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J727 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4131 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J4131 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J728 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J728 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4132 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J4132 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J729 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J729 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label174 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label174 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label175 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label175 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label176 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label176 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label177 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label177 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label178 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label178 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label179 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label179 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label180 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label180 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label181 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label181 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label182 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label182 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label183 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label183 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label184 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label184 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label185 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label185 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J734 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J734 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J735 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J735 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J736 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J736 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J737 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J737 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4141 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J4141 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J738 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J738 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4142 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J4142 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J739 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J739 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label194 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label194 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label195 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label195 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label196 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label196 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label197 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label197 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label198 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label198 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label199 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label199 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label200 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label200 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label201 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label201 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label202 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label202 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label203 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label203 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J754 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J754 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J755 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J755 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J756 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J756 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J757 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J757 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4151 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J4151 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J758 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J758 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4152 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J4152 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J759 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J759 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label212 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label212 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label213 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label213 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4161 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J4161 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label215 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label215 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label216 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label216 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4171 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents J4171 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label218 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label218 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label219 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label219 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''登録ボタン 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''仕様ボタン 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''戻るボタン 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''TCD 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''TNM 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''HCD 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''HNM 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label227 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label227 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label228 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從 Designer 檔案移至後置程式碼檔案。
    '''</remarks>
    Protected WithEvents Label228 As Global.System.Web.UI.WebControls.Label
    
End Class
