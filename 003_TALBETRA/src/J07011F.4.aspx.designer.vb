Option Strict On
Option Explicit On


Partial Public Class J07011F画
    Inherits System.Web.UI.Page
    
    '''<summary>
    '''Label1432 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1432 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1433 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1433 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1434 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1434 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1435 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1435 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1436 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1436 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1437 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1437 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1438 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1438 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1439 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1439 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1440 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1440 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1441 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1441 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1442 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1442 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1443 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1443 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1444 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1444 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1445 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1445 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001046 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001046 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001146 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001146 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001246 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001246 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001346 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001346 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001446 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001446 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001546 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001546 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001746 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001746 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001846 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001846 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001946 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001946 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4010MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4010MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000150 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J000150 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J016150 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J016150 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001650 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001650 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4021MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4021MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1462 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1462 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1463 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1463 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1464 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1464 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1465 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1465 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1466 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1466 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1467 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1467 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1468 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1468 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1469 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1469 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1470 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1470 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001047 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001047 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001147 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001147 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001247 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001247 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001347 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001347 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001447 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001447 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001547 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001547 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001747 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001747 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001847 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001847 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001947 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001947 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4020MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4020MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000151 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J000151 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J016151 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J016151 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001651 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001651 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4031MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4031MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1487 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1487 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1488 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1488 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1489 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1489 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1490 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1490 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1491 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1491 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1492 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1492 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1493 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1493 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1494 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1494 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1495 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1495 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001048 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001048 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001148 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001148 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001248 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001248 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001348 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001348 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001448 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001448 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001548 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001548 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001748 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001748 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001848 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001848 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001948 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001948 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4030MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4030MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000152 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J000152 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J016152 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J016152 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001652 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001652 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4041MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4041MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1512 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1512 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1513 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1513 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1514 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1514 As Global.System.Web.UI.WebControls.Label
    
End Class
