Option Strict On
Option Explicit On


Partial Public Class J070211F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J001455 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001455 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001555 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001555 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001755 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001755 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001855 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001855 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001955 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001955 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4100MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J4100MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4111MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J4111MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1568 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1568 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1569 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1569 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1570 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1570 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1571 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1571 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1572 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1572 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1573 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1573 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1574 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1574 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1575 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1575 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1576 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1576 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分56 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents 割合区分56 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001056 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001056 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001156 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001156 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001256 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001256 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001356 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001356 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001456 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001456 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001556 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001556 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001756 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001756 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001856 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001856 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001956 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001956 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4110MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J4110MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4121MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J4121MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1589 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1589 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1590 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1590 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1591 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1591 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1592 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1592 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1593 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1593 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1594 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1594 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1595 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1595 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1596 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1596 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1597 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1597 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分57 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents 割合区分57 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001057 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001057 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001157 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001157 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001257 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001257 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001357 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001357 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001457 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001457 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001557 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001557 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001757 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001757 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001857 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001857 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001957 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001957 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4120MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J4120MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4131MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J4131MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1610 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1610 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1611 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1611 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1612 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1612 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1613 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1613 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1614 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1614 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1615 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1615 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1616 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1616 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1617 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1617 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1618 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1618 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分58 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents 割合区分58 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001058 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001058 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001158 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001158 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001258 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001258 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001358 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001358 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001458 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001458 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001558 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001558 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001758 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001758 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001858 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001858 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001958 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J001958 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4130MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J4130MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4141MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents J4141MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1631 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1631 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1632 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1632 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1633 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1633 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1634 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1634 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1635 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1635 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1636 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1636 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1637 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置: J070211F画.aspx.designer.vb。
    '''</remarks>
    Protected WithEvents Label1637 As Global.System.Web.UI.WebControls.Label

End Class
