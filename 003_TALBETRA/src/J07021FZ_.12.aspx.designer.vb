Option Strict On
Option Explicit On


Partial Public Class J07021FZ画
    Inherits System.Web.UI.Page
    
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
    '''割合区分39 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 割合区分39 As Global.System.Web.UI.WebControls.Label
    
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
    '''Label1264 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1264 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1265 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1265 As Global.System.Web.UI.WebControls.Label
    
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
    '''割合区分40 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 割合区分40 As Global.System.Web.UI.WebControls.Label
    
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
    '''Label1287 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1287 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1288 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1288 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''割合区分41 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 割合区分41 As Global.System.Web.UI.WebControls.Label
    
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
    '''Label1307 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1307 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1308 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1308 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1309 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1309 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''割合区分42 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 割合区分42 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001042 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001042 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001142 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001142 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001242 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001242 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001342 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001342 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001442 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001442 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001542 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001542 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001742 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001742 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001842 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001842 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001942 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001942 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3120MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3120MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J3131MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3131MK As Global.System.Web.UI.WebControls.Label
    
End Class
