Option Strict On
Option Explicit On


Partial Public Class JT022画61
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label479 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label479 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label480 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label480 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label481 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label481 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label482 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label482 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J471 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J471 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J472 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J472 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J473 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J473 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J474 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J474 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J477 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J477 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label488 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label488 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label489 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label489 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label490 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label490 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label491 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label491 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label492 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label492 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label493 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label493 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J481 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J481 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J482 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J482 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J483 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J483 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J484 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J484 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J487 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J487 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label499 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label499 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label500 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label500 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label501 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label501 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label502 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label502 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label503 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label503 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label504 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label504 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1001MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1001MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1002MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1002MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1004MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1004MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label508 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label508 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label509 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label509 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label510 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label510 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label511 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label511 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label512 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label512 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label513 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label513 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label514 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label514 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label515 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label515 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label516 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label516 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label517 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label517 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label518 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label518 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1001 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1002 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1002 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1003 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1003 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1004 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1004 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1007 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1007 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1011MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1012MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1012MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label526 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label526 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label527 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label527 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label528 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label528 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label529 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label529 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label530 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label530 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label531 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label531 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1011 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1012 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1013 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1014 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1014 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1017 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1017 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label537 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label537 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label538 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label538 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label539 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label539 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label540 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label540 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label541 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label541 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label542 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label542 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1021 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1021 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1023 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1023 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1024 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1024 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1027 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1027 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label547 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label547 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label548 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label548 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label549 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label549 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label550 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label550 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label551 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label551 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label552 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label552 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label553 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label553 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1051 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1051 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1052 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1052 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1053 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改時機為將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J1053 As Global.System.Web.UI.WebControls.TextBox

End Class
