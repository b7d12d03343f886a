Partial Public Class J070112F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J4091MK controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4091MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1552 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1552 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1553 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1553 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1554 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1554 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1555 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1555 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1556 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1556 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1557 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1557 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1558 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1558 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1559 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1559 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1560 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1560 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000158 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000158 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001658 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001658 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001054 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001054 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001154 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001154 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001254 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001254 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001354 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001354 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001454 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001454 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001554 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001554 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001754 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001754 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力54 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 入力54 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001854 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001854 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001954 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001954 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4090MK controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4090MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4101MK controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4101MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1575 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1575 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1576 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1576 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1577 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1577 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1578 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1578 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1579 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1579 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1580 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1580 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1581 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1581 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1582 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1582 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1583 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1583 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000159 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000159 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001659 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001659 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001055 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001055 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001155 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001155 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001255 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001255 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001355 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001355 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001455 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001455 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001555 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001555 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001755 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001755 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001855 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001855 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001955 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001955 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4100MK controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4100MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1597 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1597 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4111MK controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4111MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1599 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1599 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1600 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1600 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1601 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1601 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1602 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1602 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1603 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1603 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1604 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1604 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1605 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1605 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1606 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1606 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000160 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000160 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001660 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001660 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001056 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001056 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001156 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001156 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001256 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001256 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001356 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001356 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001456 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001456 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001556 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001556 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001756 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001756 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001856 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001856 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001956 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001956 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4110MK controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4110MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4121MK controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4121MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1621 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1621 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1622 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1622 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1623 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1623 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1624 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1624 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1625 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1625 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1626 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1626 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1627 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1627 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1628 controle.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1628 As Global.System.Web.UI.WebControls.Label

End Class
