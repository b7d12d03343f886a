Option Strict On
Option Explicit On


Partial Public Class J07021F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J000158 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000158 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001658 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001658 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3061MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3061MK As Global.System.Web.UI.WebControls.Label
    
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
    '''Label1175 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1175 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1176 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1176 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1177 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1177 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1178 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1178 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1179 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1179 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''割合区分36 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 割合区分36 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001036 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001036 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001136 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001136 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001236 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001236 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001336 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001336 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001436 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001436 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001536 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001536 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001736 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001736 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001836 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001836 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001936 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001936 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3060MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3060MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000159 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000159 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001659 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001659 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3071MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3071MK As Global.System.Web.UI.WebControls.Label
    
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
    '''Label1200 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1200 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1201 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1201 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1202 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1202 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''割合区分37 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 割合区分37 As Global.System.Web.UI.WebControls.Label
    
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
    '''J000160 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000160 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001660 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001660 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3081MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3081MK As Global.System.Web.UI.WebControls.Label
    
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
    '''Label1225 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1225 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''割合区分38 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 割合区分38 As Global.System.Web.UI.WebControls.Label
    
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
    '''Label1238 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1238 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1239 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1239 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1240 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1240 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1241 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1241 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1242 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1242 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1243 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1243 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1244 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1244 As Global.System.Web.UI.WebControls.Label
    
End Class
