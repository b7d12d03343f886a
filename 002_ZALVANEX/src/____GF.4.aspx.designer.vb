Option Strict On
Option Explicit On


Partial Public Class 報告選択GF
    Inherits System.Web.UI.Page

    '''<summary>
    '''HNM304 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM304 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM305 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM305 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM306 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM306 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM307 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM307 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM308 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM308 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM309 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM309 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM310 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM310 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM311 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM311 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM312 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM312 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM313 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM313 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM314 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM314 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM315 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM315 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM316 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM316 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM317 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM317 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM318 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM318 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM319 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM319 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM320 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM320 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM321 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM321 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM322 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents HNM322 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPD301 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD301 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD302 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD302 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD303 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD303 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD304 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD304 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD305 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD305 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD306 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD306 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD307 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD307 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD308 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD308 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD309 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD309 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD310 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD310 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD311 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD311 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD312 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD312 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD313 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD313 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD314 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD314 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD315 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD315 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD316 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD316 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD317 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD317 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD318 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD318 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD319 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD319 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD320 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD320 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD321 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD321 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD322 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPD322 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPDV301 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV301 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV302 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV302 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV303 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV303 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV304 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV304 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV305 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV305 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV306 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV306 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV307 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV307 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV308 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV308 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV309 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV309 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV310 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV310 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV311 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV311 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV312 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV312 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV313 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV313 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV314 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV314 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV315 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV315 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV316 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV316 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV317 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents G_FPDV317 As Global.System.Web.UI.WebControls.TextBox

End Class
