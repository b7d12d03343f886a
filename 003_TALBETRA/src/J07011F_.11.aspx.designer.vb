Partial Public Class J07011F画
    Inherits System.Web.UI.Page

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
    '''入力39 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 入力39 As Global.System.Web.UI.WebControls.CheckBox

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

    '''<summary>
    '''J000136 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000136 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001040 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001040 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001140 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001140 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001240 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001240 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001340 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001340 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001440 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001440 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001540 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001540 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001740 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001740 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001840 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001840 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001940 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001940 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3100MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3100MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3111MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3111MK As Global.System.Web.UI.WebControls.Label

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

    '''<summary>
    '''Label1245 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1245 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1246 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1246 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1247 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1247 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1248 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1248 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1249 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1249 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016137 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016137 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001637 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001637 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000137 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000137 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001041 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001041 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001141 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001241 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001241 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001341 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001341 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001441 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001441 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001541 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001541 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001741 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001741 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001841 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001841 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001941 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001941 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3110MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3110MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3121MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3121MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1266 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1266 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1267 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1267 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1268 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1268 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1269 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1269 As Global.System.Web.UI.WebControls.Label

End Class
