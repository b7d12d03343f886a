Option Strict On
Option Explicit On


Partial Public Class J06006画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label246 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label246 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204007 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J204007 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204107 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J204107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204407 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J204407 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204507 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J204507 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label251 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label251 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label252 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label252 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label253 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label253 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label254 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label254 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204008 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J204008 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204108 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J204108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204408 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J204408 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204508 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J204508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label259 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label259 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label260 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label260 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label261 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label261 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label262 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label262 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204009 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J204009 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204109 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J204109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204409 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J204409 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204509 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J204509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label267 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label267 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label268 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label268 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label269 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label269 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label270 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label270 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2201 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J2201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2205 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J2205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label273 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label273 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label274 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label274 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label275 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label275 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label276 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label276 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label277 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label277 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label278 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label278 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2211 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J2211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2215 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J2215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label282 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label282 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label283 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label283 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label284 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label284 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label285 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label285 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3021 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J3021 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label287 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label287 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label288 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label288 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label289 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label289 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3031 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J3031 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label291 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label291 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label292 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label292 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label293 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label293 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label294 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label294 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label295 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label295 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304001 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304101 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304401 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304401 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304501 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label300 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label300 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label301 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label301 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label302 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label302 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label303 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label303 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304002 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304002 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304102 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304402 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304402 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304502 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label308 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label308 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label309 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label309 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label310 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label310 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label311 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label311 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label312 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label312 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label313 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label313 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label314 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label314 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304003 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304003 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304103 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304403 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304403 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304503 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label319 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label319 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label320 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label320 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label321 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label321 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label322 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label322 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304004 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304004 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304104 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位的宣告項，請從設計工具移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J304104 As Global.System.Web.UI.WebControls.TextBox
End Class
