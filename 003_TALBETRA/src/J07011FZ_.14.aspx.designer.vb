Partial Public Class J07011FZ画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label1144 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1144 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1145 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1145 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1146 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1146 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1147 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1147 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1148 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1148 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1149 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1149 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016133 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001633 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001633 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000133 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001037 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001037 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001137 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001137 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001237 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001237 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001337 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001337 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001437 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001437 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001537 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001537 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001737 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001737 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001837 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001837 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001937 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001937 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3070MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3070MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3081MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3081MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1166 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1166 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1167 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1167 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1168 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1168 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1169 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1169 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1170 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1170 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1171 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1171 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1172 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1172 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1173 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1173 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1174 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1174 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016134 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016134 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001634 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001634 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000134 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000134 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001038 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001038 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001138 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001138 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001238 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001238 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001338 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001338 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001438 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001438 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001538 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001538 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001738 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001738 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001838 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001838 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001938 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001938 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3080MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3080MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3091MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3091MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1191 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1191 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1192 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1192 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1193 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1193 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1194 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1194 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1195 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1195 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1196 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1196 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1197 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1197 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1198 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1198 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1199 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1199 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016135 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016135 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001635 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001635 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000135 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000135 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001039 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001039 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001139 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001139 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001239 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001239 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001339 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001339 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001439 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001439 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001539 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001539 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001739 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001739 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001839 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001839 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001939 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001939 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3090MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3090MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3101MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3101MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1216 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1216 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1217 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1217 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1218 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1218 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1219 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1219 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1220 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1220 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1221 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1221 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1222 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1222 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1223 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1223 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1224 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1224 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016136 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016136 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001636 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001636 As Global.System.Web.UI.WebControls.TextBox
End Class
