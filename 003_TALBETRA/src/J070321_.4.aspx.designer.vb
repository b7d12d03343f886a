Partial Public Class J070321画
    Inherits System.Web.UI.Page
    
    '''<summary>
    '''Label310 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label310 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label311 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label311 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label312 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label312 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label313 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label313 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label314 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label314 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label315 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label315 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label316 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label316 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label317 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label317 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label318 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label318 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0111 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0111 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0112 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0112 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0113 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0113 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0115 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0115 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0116 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0116 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0118 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0118 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0119 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0119 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label326 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label326 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label327 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label327 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label328 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label328 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label329 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label329 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label330 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label330 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label331 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label331 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label332 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label332 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label333 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label333 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label334 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label334 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0121 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0121 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0122 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0122 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0123 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0123 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label338 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label338 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label350 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label350 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label351 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label351 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label352 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label352 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label353 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label353 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label354 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label354 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label355 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label355 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label356 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label356 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label357 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label357 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label358 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label358 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label359 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label359 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label360 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label360 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label361 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label361 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0131MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0131MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0133MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0133MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label364 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label364 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label365 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label365 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label366 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label366 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label367 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label367 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label368 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label368 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label369 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label369 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label370 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label370 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label371 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label371 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label372 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label372 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label373 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label373 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label374 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label374 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label375 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label375 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label376 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label376 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label377 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label377 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label378 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label378 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label379 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label379 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label380 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label380 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0131 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0131 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0132 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0132 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0133 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0133 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0135 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0135 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0136 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0136 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0137 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0137 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0138 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0138 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0139 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0139 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0141MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0141MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0143MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0143MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label391 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label391 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label392 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label392 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label393 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label393 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label394 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label394 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label395 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label395 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label396 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label396 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label397 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label397 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label398 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告的位置，請將控制項宣告從 Designer 檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label398 As Global.System.Web.UI.WebControls.Label
    
End Class
