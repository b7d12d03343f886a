Partial Public Class 報告選択JF

    '''<summary>
    '''HCD203 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD204 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD205 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD206 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD206 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD207 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD208 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD209 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD211 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD212 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD213 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD214 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD216 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD216 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD217 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD217 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD218 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD218 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD219 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD219 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD220 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD221 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD221 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD222 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD222 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM201 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM202 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM203 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM204 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM205 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM206 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM206 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM207 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM208 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM209 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM211 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM212 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM213 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM214 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM216 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM216 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM217 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM217 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM218 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM218 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM219 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM219 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM220 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM221 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM221 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM222 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNM222 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPD201 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD201 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD202 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD202 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD203 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD203 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD204 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD204 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD205 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD205 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD206 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD206 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD207 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD207 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD208 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD208 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD209 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD209 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD210 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD211 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD211 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD212 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD212 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD213 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD213 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD214 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD214 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD215 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD216 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD216 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD217 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD217 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD218 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD218 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD219 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J_FPD219 As Global.System.Web.UI.WebControls.CheckBox

End Class
