Option Strict On
Option Explicit On


Partial Public Class J07011FZ画
    Inherits Global.System.Web.UI.Page
    
    '''<summary>
    '''J000136 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J000136 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001040 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001040 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001140 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001140 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001240 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001240 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001340 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001340 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001440 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001440 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001540 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001540 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001740 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001740 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001840 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001840 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001940 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001940 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3100MK 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J3100MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J3111MK 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J3111MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1241 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1241 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1242 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1242 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1243 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1243 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1244 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1244 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1245 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1245 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1246 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1246 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1247 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1247 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1248 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1248 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1249 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1249 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J016137 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J016137 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001637 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001637 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J000137 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J000137 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001041 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001041 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001141 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001141 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001241 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001241 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001341 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001341 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001441 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001441 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001541 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001541 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001741 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001741 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001841 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001841 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001941 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001941 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3110MK 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J3110MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J3121MK 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J3121MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1266 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1266 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1267 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1267 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1268 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1268 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1269 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1269 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1270 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1270 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1271 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1271 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1272 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1272 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1273 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1273 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1274 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1274 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J016138 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J016138 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001638 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001638 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J000138 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J000138 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001042 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001042 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001142 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001142 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001242 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001242 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001342 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001342 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001442 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001442 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001542 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001542 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001742 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001742 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001842 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001842 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001942 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001942 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3120MK 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J3120MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J3131MK 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J3131MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1290 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1290 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1291 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1291 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1292 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1292 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1293 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1293 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1294 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1294 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1295 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1295 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1296 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1296 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1297 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1297 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1298 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents Label1298 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J016139 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J016139 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001639 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001639 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J000139 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J000139 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001043 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001043 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001143 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001143 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001243 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001243 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001343 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001343 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001443 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001443 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001543 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001543 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001743 控件。
    '''</summary>
    '''<remarks>
    '''自动生成的字段。
    '''若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    '''</remarks>
    Protected WithEvents J001743 As Global.System.Web.UI.WebControls.TextBox
    
End Class
