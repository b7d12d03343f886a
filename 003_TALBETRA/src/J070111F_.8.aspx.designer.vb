Option Strict On
Option Explicit On


Partial Public Class J070111F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label1232 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1232 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1233 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1233 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1234 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1234 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1235 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1235 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1236 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1236 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1237 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1237 As Global.System.Web.UI.WebControls.Label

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
    '''J016139 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016139 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001639 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001639 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000139 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000139 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001043 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001043 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001143 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001243 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001243 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001343 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001343 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001443 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001443 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001543 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001543 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001743 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001743 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001843 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001843 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001943 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001943 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3130MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3130MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3141MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3141MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1255 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1255 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1256 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1256 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1257 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1257 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1258 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1258 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1259 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1259 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1260 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1260 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1261 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1261 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1262 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1262 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1263 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1263 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016140 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016140 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001640 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001640 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000140 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000140 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001044 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001044 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001144 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001144 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001244 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001244 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001344 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001344 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001444 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001444 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001544 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001544 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001744 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001744 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001844 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001844 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001944 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001944 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3140MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3140MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3151MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3151MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1278 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1278 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1279 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1279 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1280 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1280 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1281 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1281 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1282 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1282 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1283 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1283 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1284 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1284 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1285 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1285 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1286 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1286 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016141 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001641 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001641 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000141 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001045 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001045 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001145 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001145 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001245 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001245 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001345 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001345 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001445 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001445 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001545 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001545 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001745 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001745 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001845 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001845 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001945 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001945 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3150MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3150MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1300 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1300 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1301 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1301 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1302 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1302 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1303 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1303 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1304 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1304 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1305 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1305 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1306 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1306 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016142 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001642 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001642 As Global.System.Web.UI.WebControls.TextBox

End Class
