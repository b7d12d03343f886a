Option Strict On
Option Explicit On


Partial Public Class J07013F画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J001550 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001550 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001750 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001750 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001850 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001850 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001950 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001950 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000154 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000154 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4050MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4050MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001654 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001654 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4061MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4061MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1483 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1483 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1484 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1484 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1485 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1485 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1486 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1486 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1487 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1487 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1488 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1488 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1489 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1489 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1490 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1490 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1491 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1491 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001051 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001051 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001151 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001251 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001251 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001351 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001351 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001451 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001451 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001551 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001551 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001751 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001751 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001851 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001851 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001951 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001951 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000155 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000155 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001655 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001655 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4060MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4060MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4071MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4071MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1506 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1506 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1507 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1507 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1508 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1508 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1509 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1509 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1510 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1510 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1511 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1511 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1512 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1512 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1513 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1513 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1514 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1514 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001052 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001052 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001152 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001152 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001252 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001252 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001352 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001352 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001452 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001452 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001552 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001552 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001752 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001752 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001852 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001852 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001952 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001952 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000156 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000156 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001656 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001656 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4070MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4070MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4081MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4081MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1529 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1529 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1530 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1530 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1531 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1531 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1532 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1532 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1533 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1533 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1534 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1534 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1535 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1535 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1536 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1536 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1537 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1537 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000157 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000157 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001053 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001053 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001153 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001153 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001253 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001253 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001353 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001353 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001453 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001453 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001553 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001553 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001753 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001753 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001853 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001853 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001953 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001953 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001657 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001657 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4080MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4080MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4091MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4091MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1552 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1552 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1553 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1553 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1554 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1554 As Global.System.Web.UI.WebControls.Label

End Class
