Partial Public Class J07021FZ画
    
    '''<summary>
    '''J001951 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001951 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4060MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4060MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4071MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4071MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1560 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1560 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1561 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1561 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1562 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1562 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1563 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1563 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1564 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1564 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1565 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1565 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1566 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1566 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1567 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1567 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1568 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1568 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''割合区分52 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分52 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001052 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001052 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001152 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001252 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001252 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001352 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001352 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001452 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001452 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001552 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001552 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001752 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001752 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001852 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001852 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001952 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001952 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4070MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4070MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4081MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4081MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1581 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1581 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1582 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1582 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1583 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1583 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1584 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1584 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1585 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1585 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1586 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1586 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1587 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1587 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1588 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1588 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1589 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1589 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''割合区分53 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分53 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001053 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001053 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001153 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001153 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001253 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001253 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001353 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001353 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001453 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001453 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001553 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001553 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001753 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001753 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001853 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001853 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001953 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001953 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4080MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4080MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4091MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4091MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1602 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1602 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1603 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1603 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1604 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1604 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1605 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1605 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1606 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1606 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1607 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1607 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1608 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1608 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1609 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1609 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1610 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1610 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''割合区分54 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分54 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001054 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001054 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001154 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001154 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001254 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001254 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001354 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001354 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001454 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001454 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001554 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001554 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001754 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001754 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001854 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001854 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001954 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001954 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4090MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4090MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4101MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4101MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1623 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1623 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1624 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1624 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1625 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1625 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1626 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1626 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1627 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1627 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1628 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1628 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1629 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1629 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1630 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1630 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1631 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1631 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''割合区分55 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分55 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001055 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから .aspx.vb ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001055 As Global.System.Web.UI.WebControls.TextBox
    
End Class
