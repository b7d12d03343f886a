Option Strict On
Option Explicit On


Partial Public Class J07013F画
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label412 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label412 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label413 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label413 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label414 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label414 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000112 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J000112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001013 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001113 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001213 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001313 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001313 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001413 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001413 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001513 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001513 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001613 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001613 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001713 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001713 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力13 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents 入力13 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001813 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001813 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001913 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001913 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1130MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J1130MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1141MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J1141MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1149MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J1149MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label429 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label429 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label430 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label430 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label431 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label431 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label432 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label432 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label434 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label434 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label435 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label435 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label436 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label436 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label437 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label437 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label438 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label438 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label439 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label439 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000113 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J000113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001014 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001014 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001114 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001214 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001314 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001314 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001414 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001414 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001514 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001514 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001614 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001614 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001714 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001714 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力14 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents 入力14 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001814 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001814 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001914 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001914 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1140MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J1140MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1151MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J1151MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1159MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J1159MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label465 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label465 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label466 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label466 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label467 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label467 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label468 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label468 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label470 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label470 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label471 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label471 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label472 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label472 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label473 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label473 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label474 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label474 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label475 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label475 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000114 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J000114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001015 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001015 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001115 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001215 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001315 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001315 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001415 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001415 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001515 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001515 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001615 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001615 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001715 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001715 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力15 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents 入力15 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001815 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001815 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001915 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001915 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1150MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J1150MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label489 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label489 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label490 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label490 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label491 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label491 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label493 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label493 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label494 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label494 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label495 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label495 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label496 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label496 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label497 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label497 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label498 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label498 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000115 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計工具檔
    '''移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J000115 As Global.System.Web.UI.WebControls.TextBox
End Class
