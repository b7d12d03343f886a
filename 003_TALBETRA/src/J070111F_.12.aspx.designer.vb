Option Strict On
Option Explicit On


Partial Public Class J070111F画
    Inherits Global.System.Web.UI.Page
    
    '''<summary>
    '''J001356 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001356 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001456 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001456 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001556 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001556 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001756 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001756 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001856 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001856 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001956 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001956 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4110MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4110MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4121MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4121MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1621 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1621 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1622 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1622 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1623 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1623 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1624 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1624 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1625 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1625 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1626 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1626 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1627 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1627 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1628 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1628 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1629 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1629 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001057 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001057 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001157 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001157 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001257 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001257 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001357 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001357 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001457 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001457 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001557 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001557 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001757 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001757 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001857 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001857 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001957 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001957 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4120MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4120MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4131MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4131MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1641 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1641 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1642 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1642 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1643 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1643 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1644 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1644 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1645 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1645 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1646 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1646 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1647 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1647 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1648 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1648 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1649 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1649 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001058 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001058 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001158 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001158 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001258 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001258 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001358 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001358 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001458 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001458 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001558 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001558 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001758 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001758 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001858 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001858 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001958 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001958 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4130MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4130MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4141MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4141MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1661 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1661 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1662 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1662 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1663 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1663 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1664 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1664 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1665 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1665 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1666 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1666 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1667 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1667 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1668 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1668 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1669 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1669 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001059 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001059 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001159 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001159 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001259 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001259 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001359 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001359 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001459 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001459 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001559 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001559 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001759 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001759 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001859 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001859 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001959 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001959 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4140MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4140MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4151MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4151MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1681 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1681 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1682 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1682 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1683 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1683 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1684 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1684 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1685 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1685 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1686 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1686 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1687 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1687 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1688 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1688 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1689 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1689 As Global.System.Web.UI.WebControls.Label
    
End Class
