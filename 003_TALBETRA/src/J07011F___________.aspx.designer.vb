Partial Public Class J07011F画
    Inherits System.Web.UI.Page
    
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
    '''入力52 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 入力52 As Global.System.Web.UI.WebControls.CheckBox
    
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
    '''Label1606 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1606 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1607 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1607 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1608 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1608 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1609 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1609 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1610 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1610 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1611 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1611 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1612 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1612 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1613 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1613 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1614 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1614 As Global.System.Web.UI.WebControls.Label
    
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
    '''入力53 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 入力53 As Global.System.Web.UI.WebControls.CheckBox
    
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
    '''J016157 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016157 As Global.System.Web.UI.WebControls.TextBox
    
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
    '''Label1629 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1629 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1630 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1630 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1631 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1631 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1632 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1632 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1633 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1633 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1634 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1634 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1635 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1635 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1636 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1636 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1637 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1637 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000158 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000158 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J016158 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016158 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001658 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001658 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001054 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001054 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001154 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001154 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001254 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001254 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001354 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001354 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001454 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001454 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001554 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001554 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001754 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001754 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''入力54 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 入力54 As Global.System.Web.UI.WebControls.CheckBox
    
    '''<summary>
    '''J001854 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001854 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001954 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001954 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4090MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4090MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4101MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4101MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1652 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1652 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1653 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1653 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1654 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1654 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1655 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1655 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1656 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1656 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1657 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1657 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1658 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1658 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1659 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1659 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1660 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1660 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000159 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000159 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J016159 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016159 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001659 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001659 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001055 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001055 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001155 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001155 As Global.System.Web.UI.WebControls.TextBox
    
End Class
