Option Strict On
Option Explicit On


Partial Public Class J070111F画
    Inherits Global.System.Web.UI.Page
    
    '''<summary>
    '''Label467 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label467 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label468 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label468 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label469 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label469 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label470 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label470 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label471 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label471 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label472 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label472 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label473 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label473 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label474 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label474 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label475 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label475 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000114 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000114 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001015 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001015 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001115 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001115 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001215 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001315 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001315 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J016115 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016115 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001415 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001415 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001515 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001515 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001615 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001615 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001715 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001715 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001815 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001815 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001915 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001915 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1150MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1150MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label489 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label489 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label490 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label490 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label491 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label491 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label492 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label492 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label493 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label493 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label494 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label494 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label495 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label495 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label496 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label496 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label497 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label497 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label498 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label498 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000115 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000115 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1501 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1501 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1502 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1502 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1503 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1503 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1311 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1311 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1504 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1504 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1505 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1505 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1506 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1506 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1508 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1508 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1509 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1509 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label509 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label509 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label510 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label510 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label511 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label511 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label512 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label512 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label513 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label513 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label514 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label514 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label515 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label515 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label516 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label516 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label517 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label517 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label518 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label518 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label519 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label519 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label520 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label520 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label521 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label521 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label522 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label522 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label523 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label523 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label524 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label524 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label525 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label525 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label526 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label526 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label527 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label527 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label528 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label528 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label529 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label529 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label530 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label530 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label531 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label531 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label532 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label532 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label533 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label533 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J2011MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2011MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label535 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label535 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label536 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label536 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label537 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label537 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label538 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label538 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label539 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label539 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label540 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label540 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label541 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label541 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label542 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label542 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label543 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label543 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label544 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label544 As Global.System.Web.UI.WebControls.Label
    
End Class
