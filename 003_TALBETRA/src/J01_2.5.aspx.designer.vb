Option Strict On
Option Explicit On


Partial Public Class J01画2
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label280 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label280 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label281 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label281 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label282 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label282 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label283 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label283 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0081 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0081 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0082 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0082 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0083 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0083 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0084 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0084 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0091MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0091MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label289 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label289 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label290 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label290 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label291 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label291 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label292 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label292 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label293 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label293 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label294 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label294 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label295 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label295 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label296 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label296 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label297 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label297 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label298 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label298 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label299 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label299 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label300 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label300 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label301 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label301 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label302 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label302 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label3 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0091 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0091 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0092 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0092 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0093 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0093 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0094 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0094 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0141MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0141MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label308 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label308 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label309 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label309 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label310 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label310 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label311 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label311 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label312 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label312 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label313 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label313 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label314 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label314 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label315 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label315 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label316 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label316 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label317 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label317 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label318 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label318 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label319 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label319 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label320 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label320 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0141 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0142 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0143 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0144 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0144 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0121MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0121MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label326 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label326 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label327 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label327 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label328 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label328 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label329 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label329 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label330 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label330 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label331 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label331 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label332 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label332 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label333 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label333 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label334 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label334 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label335 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label335 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label336 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label336 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label337 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label337 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label338 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label338 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0121 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0122 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0123 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0124 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0124 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0171MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0171MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label344 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label344 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label345 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label345 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label346 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label346 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label347 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label347 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label348 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label348 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label349 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label349 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label350 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label350 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label351 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label351 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label352 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label352 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label353 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label353 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label354 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label354 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label355 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label355 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label357 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label357 As Global.System.Web.UI.WebControls.Label

End Class
