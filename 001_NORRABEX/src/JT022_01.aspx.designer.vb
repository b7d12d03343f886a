Option Strict On
Option Explicit On


Partial Public Class JT022画61
    Inherits System.Web.UI.Page
    
    '''<summary>
    '''Label244 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label244 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label245 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label245 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label246 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label246 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label247 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label247 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J2081 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J2081 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2082 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J2082 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2083 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J2083 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2084 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J2084 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2087 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J2087 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label253 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label253 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label254 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label254 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label255 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label255 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label256 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label256 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label257 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label257 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label258 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label258 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J311MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J311MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J312MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J312MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J314MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J314MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label262 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label262 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label263 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label263 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label264 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label264 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label265 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label265 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label266 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label266 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label267 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label267 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label268 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label268 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label269 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label269 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label270 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label270 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label271 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label271 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label272 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label272 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J311 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J311 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J312 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J312 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J313 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J313 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J314 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J314 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J317 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J317 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J321MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J321MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J322MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J322MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label280 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label280 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label281 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label281 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label282 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label282 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label283 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label283 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label284 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label284 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label285 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label285 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J321 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J321 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J322 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J322 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J323 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J323 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J324 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J324 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J327 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J327 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label291 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label291 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label292 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label292 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label293 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label293 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label294 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label294 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label295 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label295 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label296 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label296 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J331 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J331 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J333 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J333 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J334 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J334 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J337 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J337 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label301 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label301 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label302 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label302 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label303 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label303 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label304 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label304 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label305 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label305 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label306 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label306 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label307 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label307 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J361 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J361 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J362 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J362 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J363 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J363 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J364 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J364 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J367 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J367 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label313 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label313 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label314 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label314 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label315 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label315 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label316 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label316 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label317 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label317 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label318 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label318 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J381 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J381 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J382 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J382 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J383 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J383 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J384 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J384 As Global.System.Web.UI.WebControls.TextBox
    
End Class
