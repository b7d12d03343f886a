Partial Public Class J07016F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label1462 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1462 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1463 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1463 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1464 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1464 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001050 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001050 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001150 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001150 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001250 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001250 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001350 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001350 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001450 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001450 As Global.System.Web.UI.WebControls.TextBox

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
    '''J016154 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016154 As Global.System.Web.UI.WebControls.TextBox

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
    '''Label1479 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1479 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1480 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1480 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1481 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1481 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1482 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1482 As Global.System.Web.UI.WebControls.Label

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
    '''J016155 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016155 As Global.System.Web.UI.WebControls.TextBox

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
    '''Label1502 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1502 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1503 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1503 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1504 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1504 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1505 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1505 As Global.System.Web.UI.WebControls.Label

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
    '''J016156 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016156 As Global.System.Web.UI.WebControls.TextBox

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
    '''Label1525 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1525 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1526 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1526 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1527 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1527 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1528 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1528 As Global.System.Web.UI.WebControls.Label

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
End Class
