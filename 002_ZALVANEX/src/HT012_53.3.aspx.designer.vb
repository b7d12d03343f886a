Partial Public Class HT012画53
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label166 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label166 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label167 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label167 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label168 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label168 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label169 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label169 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label170 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label170 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label171 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label171 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label172 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label172 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label173 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label173 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label174 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label174 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label175 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label175 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''H761 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H761 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H762 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H762 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H763 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H763 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label179 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label179 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label180 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label180 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label181 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label181 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label182 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label182 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label183 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label183 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''H771 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H771 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H772 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H772 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H773 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H773 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label187 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label187 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label188 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label188 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label189 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label189 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label190 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label190 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''H781 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H781 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H782 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H782 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H783 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H783 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label194 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label194 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label195 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label195 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label196 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label196 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label197 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label197 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''H791 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H791 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H792 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H792 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H793 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H793 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label201 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label201 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label202 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label202 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label203 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label203 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label204 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label204 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''H801 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H801 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H802 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H802 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H803 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H803 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label208 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label208 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label209 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label209 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''H811MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H811MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''H813MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H813MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label212 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label212 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label213 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label213 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label214 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label214 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label215 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label215 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''H811 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H811 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H812 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H812 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H813 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H813 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label219 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label219 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label220 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label220 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label221 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label221 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label222 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label222 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label223 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label223 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label224 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label224 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label225 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label225 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label226 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label226 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''H821 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H821 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H822 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H822 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H823 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H823 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label230 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label230 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label231 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label231 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label232 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label232 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label233 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label233 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''H831 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H831 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H832 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H832 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''H833 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents H833 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label237 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label237 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label238 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label238 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label239 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label239 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label240 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label240 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label241 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label241 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label242 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label242 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label243 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label243 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label244 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置從設計工具移至程式碼背後檔案。
    '''</remarks>
    Protected WithEvents Label244 As Global.System.Web.UI.WebControls.Label

End Class
